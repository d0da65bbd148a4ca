''' <summary>
''' Helper class. Holds basic pieces of information from the database - a
''' vehicle's rego number, make, model and customer name.
''' </summary>
''' <remarks></remarks>
Public Class VehicleRecord

	''' <summary>
	''' Field names follow the VEHICLE columns; ShortSpec00Text holds the make, ShortSpec01Text the
	''' model.
	''' </summary>
	Public Code As String
	Public ShortSpec00Text As String
	Public ShortSpec01Text As String
	Public CustomerName As String

End Class
