''' <summary>
''' Shows the database record of one picture, found by the picture ID that the photo carries.
''' </summary>
Public Class frmPictureDetails

    Public Sub New(ByVal inConfig As Configuration, ByVal strFileName As String)
        InitializeComponent()
        txtFileName.Text = strFileName
        ShowPictureRecord(strFileName)
    End Sub

    ''' <summary>
    ''' The ID and the connection string come from the main form, as for every other picture job.
    ''' </summary>
    Private Sub ShowPictureRecord(ByVal strFileName As String)
        Dim intPictureID As Integer = frmMechRW.GetOverNetRecordIDFromFile(strFileName)

        If intPictureID < 0 Then
            lblStatus.Text = "This photo carries no picture ID, so it has no database record."
            Exit Sub
        End If

        Dim strConnection As String = frmMechRW.GetAccessConnectionString()
        If strConnection = String.Empty Then
            Exit Sub
        End If

        Dim objPictureRecord As New clsPictureRecord(strConnection)
        objPictureRecord.LocatePictureRecord(intPictureID, strFileName)

        If objPictureRecord.PictureID < 0 Then
            lblStatus.Text = "No database record matches picture ID " & intPictureID.ToString & " at this file name."
            Exit Sub
        End If

        lblStatus.Text = "Database record"
        txtPictureID.Text = objPictureRecord.PictureID.ToString
        txtFileName.Text = objPictureRecord.Filename
        txtRego.Text = objPictureRecord.RegoCode
        txtRWC.Text = objPictureRecord.RWCCode
        txtFileTimeStamp.Text = objPictureRecord.FileTimeStamp.ToString
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
