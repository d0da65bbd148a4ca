''' <summary>
''' Lets the user pick one vehicle record from a grid and returns the choice to the caller. The
''' constructor fills the title, description and one row per vehicle; OK and Cancel set DialogResult
''' and close, and the caller then reads the picked row through GetResult.
''' </summary>
Public Class frmTableSelect

    Public Sub New(ByVal strObjectType As String, ByVal strDesc As String, ByVal inVehicles As List(Of VehicleRecord))
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = Me.Text.Replace("{type}", strObjectType)
        lblDescription.Text = strDesc
        For Each veh As VehicleRecord In inVehicles
            Dim intRow As Integer = gridSelection.Rows.Add()
            gridSelection.Item(0, intRow).Value = veh.Code
            gridSelection.Item(1, intRow).Value = veh.CustomerName
            gridSelection.Item(2, intRow).Value = veh.ShortSpec00Text
            gridSelection.Item(3, intRow).Value = veh.ShortSpec01Text
        Next

    End Sub

    Public Function GetResult(ByVal intResultCode As Integer) As String
        Select Case intResultCode
            Case 0
                ' Returns column 0, the vehicle Code, of the first selected row, so at least one
                ' row must be selected; any other result code falls through to an empty string.
                Return gridSelection.Item(0, gridSelection.SelectedRows(0).Index).Value
        End Select
        Return String.Empty
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
