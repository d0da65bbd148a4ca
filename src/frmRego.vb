Imports System.Data.OleDb
''' <summary>
''' Form that displays a vehicle's details from the database, or allows entry of a new
''' vehicle. Can be used to update existing vehicles, or to add new records.
''' </summary>
''' <remarks></remarks>
Public Class frmRego

	''' <summary>
	''' Defaults to True, so the form looks the vehicle up on load unless the caller sets EditMode
	''' to False before showing it.
	''' </summary>
	Private boolEditMode As Boolean = True 'True if the record is being updated
	Private cfgConfiguration As Configuration
	Private strRego As String
	Private strCustomer As String
	Private strMake As String
	Private strModel As String

	''' <summary>
	''' Loads the form.
	''' </summary>
	''' <remarks></remarks>
	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
	End Sub

	''' <summary>
	''' "OK" button has been clicked
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

		' Only an empty box blocks saving; a box holding just spaces counts as entered.
		If txtRego.Text = String.Empty Or txtCustomer.Text = String.Empty Or txtMake.Text = String.Empty Or txtModel.Text = String.Empty Then
			MessageBox.Show("All details must be entered to start a Roadworthy", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		Else
			' InsertRecord reads these fields rather than the text boxes, so they must be copied
			' before saving.
			strRego = txtRego.Text
			strCustomer = txtCustomer.Text
			strMake = txtMake.Text
			strModel = txtModel.Text
			If EditMode Then
				UpdateRecord()
				Me.DialogResult = System.Windows.Forms.DialogResult.OK
			ElseIf InsertRecord() Then
				Me.DialogResult = System.Windows.Forms.DialogResult.OK
			Else
				' Declined, refused in Mechanic mode or not written: there is no new vehicle.
				Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
			End If
			Me.Close()
		End If

	End Sub

	''' <summary>
	''' "Cancel" button has been clicked
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub

	''' <summary>
	''' Configuration data
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property Configuration() As Configuration
		Get
			Return cfgConfiguration
		End Get
		Set(ByVal value As Configuration)
			cfgConfiguration = value
		End Set
	End Property

	''' <summary>
	''' True if record is being edited
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property EditMode() As Boolean
		Get
			Return boolEditMode
		End Get
		Set(ByVal value As Boolean)
			boolEditMode = value
		End Set
	End Property

	''' <summary>
	''' The registration number
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property Registration() As String
		Get
			Return strRego
		End Get
		Set(ByVal value As String)
			' FindRecord filters on this field rather than the text box, so set Registration
			' before the form loads.
			strRego = value
			txtRego.Text = value
		End Set
	End Property

	''' <summary>
	''' Customer name
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property Customer() As String
		Get
			Return strCustomer
		End Get
		Set(ByVal value As String)
			strCustomer = value
			txtCustomer.Text = value
		End Set
	End Property

	''' <summary>
	''' Make of vehicle
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property Make() As String
		Get
			Return strMake
		End Get
		Set(ByVal value As String)
			' Like Registration and Customer, this shows the value in its text box.
			strMake = value
			txtMake.Text = value
		End Set
	End Property

	''' <summary>
	''' Model of vehicle
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property Model() As String
		Get
			Return strModel
		End Get
		Set(ByVal value As String)
			' Like Make, this shows the value in txtModel.
			strModel = value
			txtModel.Text = value
		End Set
	End Property

	''' <summary>
	''' Updates existing record
	''' </summary>
	''' <remarks></remarks>
	Public Sub UpdateRecord()
		Dim cnTemp As New OleDbConnection
		Dim CmdTemp As OleDbCommand

		cnTemp.ConnectionString = GetConnectString()
		If cnTemp.ConnectionString = String.Empty Then
			'No connection, the error has already been displayed
		Else
			cnTemp.Open()
			' OLE DB binds the ? markers by position: the SET values first, then the registration.
			CmdTemp = New OleDbCommand("UPDATE VEHICLE SET ShortSpec00Text = ?, ShortSpec01Text = ?, CustomerName = ? WHERE Code = ?", cnTemp)
			CmdTemp.Parameters.AddWithValue("@ShortSpec00Text", strMake)
			CmdTemp.Parameters.AddWithValue("@ShortSpec01Text", strModel)
			CmdTemp.Parameters.AddWithValue("@CustomerName", strCustomer)
			CmdTemp.Parameters.AddWithValue("@Code", strRego)
			CmdTemp.ExecuteNonQuery()
			cnTemp.Close()
		End If
	End Sub

	''' <summary>
	''' Returns connection string to database
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function GetConnectString() As String
		Dim strConnect As String = String.Empty
		' Mechanic mode reads the workshop system's company directory through the Pervasive
		' provider; otherwise the local Access file is used.
		If cfgConfiguration.UseMechanic Then
			strConnect = "Provider=PervasiveOLEDB;Data Source=" & cfgConfiguration.MechanicCompanyDirectory & ";"
		Else
			strConnect = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & cfgConfiguration.DatabasePath & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"
		End If

		Dim cnTemp As New OleDbConnection
		cnTemp.ConnectionString = strConnect

		' The connection is opened, and closed again, only to test the settings. On failure the
		' application is told to exit, but the calling code still runs, so an empty string is
		' returned to signal no connection.
		Try
			cnTemp.Open()
			cnTemp.Close()
		Catch oEx As System.Exception
			MessageBox.Show("Critical database error encountered. The database could not be opened. If the RWPM database was stored on the network then you may have lost network access to it. Application must exit." + Environment.NewLine + Environment.NewLine + "Error is : " + oEx.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Application.Exit()
			Return String.Empty
		End Try

		Return strConnect

	End Function

	''' <summary>
	''' Insert a new record to the database
	''' </summary>
	''' <returns>True when the vehicle was added</returns>
	''' <remarks></remarks>
	Public Function InsertRecord() As Boolean
		Dim cnTemp As New OleDbConnection
		Dim CmdTemp As OleDbCommand

		cnTemp.ConnectionString = GetConnectString()
		If cnTemp.ConnectionString = String.Empty Then
			'No connection, the error has already been displayed
		Else
			cnTemp.Open()
			' Vehicles are never added in Mechanic mode; they have to be entered in Mechanic
			' itself.
			If cfgConfiguration.UseMechanic Then
				MsgBox("The vehicle must be entered through Mechanic normally and then run this application again.", MsgBoxStyle.Exclamation, "User Error")
			Else
				If MsgBox("Confirm that you want to add vehicle " + txtRego.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Add Vehicle") = MsgBoxResult.Yes Then
					' OLE DB binds the ? markers by position, not by name, so the parameters must
					' be added in the same order as the column list.
					Dim strCommand As String = "INSERT INTO VEHICLE (Code, ShortSpec00Text, ShortSpec01Text, CustomerName) VALUES (?, ?, ?, ?)"
					CmdTemp = New OleDbCommand(strCommand, cnTemp)
					CmdTemp.Parameters.AddWithValue("@Code", strRego)
					CmdTemp.Parameters.AddWithValue("@ShortSpec00Text", strMake)
					CmdTemp.Parameters.AddWithValue("@ShortSpec01Text", strModel)
					CmdTemp.Parameters.AddWithValue("@CustomerName", strCustomer)
					Dim intRetVal As Integer
					Try
						intRetVal = CmdTemp.ExecuteNonQuery
					Catch exInsert As System.Exception
						' For example a registration that VEHICLE already holds.
						MessageBox.Show("Error inserting record into database. Error is : " + exInsert.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
					End Try
					If intRetVal > 1 Then
						MessageBox.Show("Error inserting record into database. Error code = " + intRetVal.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
						Exit Function
					End If
					InsertRecord = intRetVal = 1
				End If
			End If
			cnTemp.Close()
		End If

	End Function

	''' <summary>
	''' Finds a record based on the rego number
	''' </summary>
	''' <remarks></remarks>
	Public Sub FindRecord()

		Dim cnTemp As New OleDbConnection
		cnTemp.ConnectionString = GetConnectString()
		If cnTemp.ConnectionString = String.Empty Then
			'No connection, the error has already been displayed
			Exit Sub
		End If

		Dim CmdTemp As OleDbCommand
		' In Mechanic mode VEHICLE holds only an owner code, so the customer name is read from
		' CUSTOMER in a second query below.
		If cfgConfiguration.UseMechanic Then
			CmdTemp = New OleDbCommand( _
			"SELECT ShortSpec00Text, ShortSpec01Text, OwnerCode FROM VEHICLE WHERE Code = ?", cnTemp)
		Else
			CmdTemp = New OleDbCommand( _
			"SELECT ShortSpec00Text, ShortSpec01Text, CustomerName FROM VEHICLE WHERE Code = ?", cnTemp)
		End If
		CmdTemp.Parameters.AddWithValue("@Code", strRego)

		cnTemp.Open()
		Dim drResults As OleDbDataReader = CmdTemp.ExecuteReader
		' Only the first matching row is used. With no match, the text boxes keep whatever they
		' already held.
		drResults.Read()
		If drResults.HasRows Then
			txtMake.Text = drResults.Item("ShortSpec00Text").ToString
			txtModel.Text = drResults.Item("ShortSpec01Text").ToString
			If cfgConfiguration.UseMechanic Then
				Dim CmdTemp2 As New OleDbCommand( _
				"SELECT Name FROM CUSTOMER WHERE Code = ?", cnTemp)
				CmdTemp2.Parameters.AddWithValue("@Code", drResults.Item("OwnerCode"))
				Dim drResults2 As OleDbDataReader = CmdTemp2.ExecuteReader
				drResults2.Read()
				If drResults2.HasRows Then
					Customer = drResults2.Item("Name").ToString
				Else
					Customer = String.Empty
				End If
				drResults2.Close()
				cnTemp.Close()
				cnTemp.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & cfgConfiguration.DatabasePath & ";Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"
				cnTemp.Open()
			Else
				txtCustomer.Text = drResults.Item("CustomerName").ToString
			End If
		End If
		drResults.Close()

		cnTemp.Close()
	End Sub

	''' <summary>
	''' Handles the form load event
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Private Sub frmRego_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Outside edit mode no lookup runs, so only text set through Registration or Customer is
		' shown.
		If EditMode Then
			FindRecord()
		End If

	End Sub

End Class
