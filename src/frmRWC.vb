' Loads one RWC record from an Access database into this dialog, checks the visit dates the user
' enters, and writes the edits back. The constructor fills the controls from the row matching the
' RWC number passed in and keeps its RWCID. The OK button's UPDATE uses that RWCID as its key.
' Loading and saving each get a tested connection string from GetAccessConnectionString and stop
' if it is empty. The date pickers copy their dates into the visit text boxes, which are what
' validation reads, and the Passed and Cancelled check boxes untick each other.
Imports System.Data.OleDb

Public Class frmRWC
    Private strRWC As String
    ''' <summary>
    ''' Set only when PopulateRWCDetails finds a row, and used as the UPDATE key, so it stays 0 if
    ''' no row matched.
    ''' </summary>
    Private intRWCID As Integer
    Private cfgConfiguration As Configuration

    Public Sub New(ByVal inConfig As Configuration, ByVal inRWC As String)
        InitializeComponent()
        strRWC = inRWC
        cfgConfiguration = inConfig
        ' Runs after InitializeComponent because it writes straight into the form's controls.
        PopulateRWCDetails()
        ' CheckedChanged fires only when the value changes, so this sets the reason box's state
        ' even when loading leaves Cancelled unticked.
        txtCancelledReason.Enabled = chkCancelled.Checked
    End Sub

    ''' <summary>
    ''' Returns the string only after a trial open (closed again) succeeds. An empty string means
    ''' failure, and callers must stop on it.
    ''' </summary>
    Private Function GetAccessConnectionString()
        Dim strConnect As String

        strConnect = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & cfgConfiguration.DatabasePath & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        Dim conAccess As OleDbConnection = New OleDbConnection

        conAccess.ConnectionString = strConnect
        Try
            ' The connection is opened only as a test and closed at once; each caller opens its
            ' own connection with the returned string.
            conAccess.Open()
            conAccess.Close()
        Catch exError As Exception
            MessageBox.Show("Critical database error encountered. The database could not be opened. If the RWPM database was stored on the network then you may have lost network access to it. Application must exit." & Environment.NewLine & Environment.NewLine & "Error is : " & exError.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Application.Exit does not end this method, so the empty string still goes back to
            ' the caller.
            Application.Exit()
            Return String.Empty
        End Try
        Return strConnect
    End Function

    Private Sub PopulateRWCDetails()
        Dim accConnection As OleDb.OleDbConnection = New OleDbConnection
        Dim accCommand As OleDbCommand
        Dim accReader As OleDbDataReader
        Dim strVisit As String

        accConnection.ConnectionString = GetAccessConnectionString()

        If accConnection.ConnectionString = String.Empty Then
            Exit Sub
        End If

        accConnection.Open()

        accCommand = New OleDbCommand("SELECT * FROM RWC WHERE RWCNo = ?", accConnection)
        ' OLE DB binds ? placeholders by position, so the name is only a label; a Nothing RWC
        ' number is sent as an empty string.
        accCommand.Parameters.AddWithValue("@RWCNo", If(strRWC, String.Empty))

        accReader = accCommand.ExecuteReader
        accReader.Read()

        ' Only the first row is used; if nothing matched, the controls keep their designer values.
        If accReader.HasRows Then
            intRWCID = CInt(accReader("RWCID"))
            chkPassed.Checked = CBool(accReader("Passed"))
            chkCancelled.Checked = CBool(accReader("Cancelled"))
            txtCancelledReason.Text = accReader("CancelReason").ToString

            strVisit = accReader("FirstVisitDate").ToString
            ' That stored value is treated like an empty one, so the picker is not set and the
            ' text box stays blank.
            If (strVisit <> String.Empty) And (strVisit <> "1/01/2001 12:00:00 AM") Then
                ' Setting Value raises ValueChanged, which copies the date into txtFirstVisit.
                dtpFirstVisit.Value = CDate(strVisit)
            End If

            strVisit = accReader("SecondVisitDate").ToString
            If (strVisit <> String.Empty) And (strVisit <> "1/01/2001 12:00:00 AM") Then
                ' This raises dtpSecondVisit_ValueChanged, which fills txtSecondVisit.
                dtpSecondVisit.Value = CDate(strVisit)
            End If

        End If

        accReader.Close()
        accConnection.Close()

        ' Shown even when no row matched.
        txtRWC.Text = strRWC

    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles OK_Button.Click
        Dim datVisit1, datVisit2 As Date
        Dim accConnection As OleDb.OleDbConnection
        Dim accCommand As OleDbCommand
        Dim strNow As String
        Dim strSQL As String
        Dim boolPassed As Boolean
        Dim boolCancelled As Boolean

        ' The checks run in order: a second visit needs a first, then each date must parse, then
        ' the two are compared. Each failure focuses the field and leaves the dialog open.
        If (txtFirstVisit.Text = String.Empty) And (txtSecondVisit.Text <> String.Empty) Then
            MessageBox.Show("First Visit date must exist if Second Visit has a value. Please enter a valid date", _
                "Invalid date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFirstVisit.Focus()
            Exit Sub
        End If

        If (txtFirstVisit.Text <> String.Empty) And (Date.TryParse(txtFirstVisit.Text, datVisit1) = False) Then
            MessageBox.Show("Invalid First Visit date. Please enter a valid date", _
                "Invalid date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFirstVisit.Focus()
            Exit Sub
        End If

        If (txtSecondVisit.Text <> String.Empty) And (Date.TryParse(txtSecondVisit.Text, datVisit2) = False) Then
            MessageBox.Show("Invalid Second Visit date. Please enter a valid date", _
                "Invalid date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSecondVisit.Focus()
            Exit Sub
        End If

        If (txtFirstVisit.Text <> String.Empty) And (txtSecondVisit.Text <> String.Empty) Then
            ' Equal dates are rejected as well as reversed ones.
            If datVisit1 >= datVisit2 Then
                MessageBox.Show("First Visit date must precede Second Visit date.", "Invalid date", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSecondVisit.Focus()
                Exit Sub
            ElseIf datVisit1.AddDays(7) < datVisit2 Then
                ' Button2 (Cancel) is the default, so pressing Enter sends the user back to fix
                ' the date.
                If MessageBox.Show("Second Visit date is more than one week after the First Visit. Confirm that the dates are correct.", _
                    "Date discrepancy", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, _
                    MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then

                    txtSecondVisit.Focus()
                    Exit Sub

                End If
            End If

        End If

        accConnection = New OleDb.OleDbConnection
        accConnection.ConnectionString = GetAccessConnectionString()

        If accConnection.ConnectionString = String.Empty Then
            Exit Sub
        End If

        accConnection.Open()

        strNow = Format(Now, "yyyy-MM-dd HH:mm:ss")
        boolPassed = chkPassed.Checked
        boolCancelled = chkCancelled.Checked

        ' Only CancelReason is bound as a parameter, and it matches the one ? in the statement.
        strSQL = "UPDATE RWC SET FirstVisitDate = '" & Format(datVisit1, "yyyy-MM-dd HH:mm:ss") & _
            "', SecondVisitDate = '" & Format(datVisit2, "yyyy-MM-dd HH:mm:ss") & _
            "', Passed = " & boolPassed.ToString & _
            ", Cancelled = " & boolCancelled.ToString & _
            ", CancelReason = ?" & _
            ", Modified = '" & strNow & "' WHERE RWCID = " & intRWCID.ToString

        accCommand = New OleDbCommand(strSQL, accConnection)
        accCommand.Parameters.AddWithValue("@CancelReason", txtCancelledReason.Text)
        ' Finally closes the connection even if the update throws; the exception then leaves the
        ' dialog open with no result.
        Try
            accCommand.ExecuteNonQuery()
        Finally
            accConnection.Close()
        End Try

        ' This sets the value ShowDialog returns, so the caller sees OK only after a successful
        ' update.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub dtpFirstVisit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFirstVisit.ValueChanged
        ' Only the date part is copied, so any time on the picker is dropped from the text.
        txtFirstVisit.Text = Me.dtpFirstVisit.Value.Date.ToString("dd-MMM-yyyy")
    End Sub

    Private Sub dtpSecondVisit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpSecondVisit.ValueChanged
        txtSecondVisit.Text = Me.dtpSecondVisit.Value.Date.ToString("dd-MMM-yyyy")
    End Sub

    Private Sub chkPassed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPassed.CheckedChanged
        If chkPassed.Checked And chkCancelled.Checked Then
            ' Unticking Cancelled raises its own handler, which also disables the reason box.
            chkCancelled.Checked = False
            txtCancelledReason.Text = String.Empty
        End If
    End Sub

    Private Sub chkCancelled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCancelled.CheckedChanged
        If Not chkCancelled.Checked Then
            ' The reason is cleared whenever Cancelled is unticked, so no reason stays behind
            ' without the flag.
            txtCancelledReason.Text = String.Empty
        ElseIf chkPassed.Checked Then
            ' Unticking Passed raises chkPassed_CheckedChanged, which does nothing because Passed
            ' is now false.
            chkPassed.Checked = False
        End If
        txtCancelledReason.Enabled = chkCancelled.Checked
    End Sub
End Class
