' Handles mouse interaction for the form's picture boxes, probes the database connection and
' restores saved settings at start-up. Each PictureBox keeps its image file path in Tag, which
' feeds the hover tooltip and the enlarge dialog. A left click toggles selection by changing
' BackColor, then recounts the parent panel's selections and updates that panel's label. A double
' click checks that the file exists, passes the path through gstrImagePath, and opens frmImage
' modally with the shared cfgConfiguration.
Imports System.Data.OleDb
Partial Friend Class frmMechRW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selection lives only in BackColor: Transparent means unselected, and any other colour means
    ''' selected. The count is recomputed after each toggle, so the label shows the new state.
    ''' </summary>
    Private Sub PictureBoxMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'use the right mouse button to display the context menu shared with other PictureBoxes.
        'use the left mouse button to select/de-select the PictureBox.

        Dim pb As PictureBox
        Dim pnlControl As Panel
        Dim intSelectedCount As Integer
        pb = CType(sender, PictureBox)
        ' This is recorded before the button check, so it is set for both left and right clicks.
        currentPictureBox = pb
        If e.Button = MouseButtons.Left Then

            ' A box whose colour is neither Transparent nor the select colour counts as selected,
            ' so it is reset to Transparent.
            If pb.BackColor = Color.Transparent Then
                pb.BackColor = My.Settings.clrSelectColour
            Else
                pb.BackColor = Color.Transparent
            End If
            ' If the parent is not a Panel, CType throws. If the panel is none of the three below,
            ' the count is computed but no label changes.
            pnlControl = CType(pb.Parent, Panel)
            intSelectedCount = CountSelection(pnlControl)

            If pnlControl Is Me.pnlImagePool Then
                lblPoolSelectedPicCount.Text = intSelectedCount
            ElseIf pnlControl Is Me.pnlCameraImages Then
                lblCameraSelectedPicCount.Text = intSelectedCount
            ElseIf pnlControl Is Me.pnlRWImages Then
                lblRWSelectedPicCount.Text = intSelectedCount
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            pb.ContextMenuStrip.Show()
        End If
    End Sub
    Private Sub HoverPictureBox(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pb As PictureBox
        pb = CType(sender, PictureBox)
        ' Tag holds the image path, so hovering shows the full file name.
        ttpImage.SetToolTip(pb, pb.Tag)
    End Sub
    Private Sub DoubleClickPictureBox(ByVal sender As Object, ByVal e As EventArgs)

        Me.EnlargePicture(sender)

    End Sub
    Private Sub EnlargePicture(ByVal picboxSender As Object)
        'enlarge the current picture box on the frmImage form.
        Dim pb As PictureBox
        pb = CType(picboxSender, PictureBox)

        ' The file is checked first, so a removed device or lost share gives a warning instead of
        ' an empty dialog.
        If Not ValidImageFile(pb.Tag) Then Exit Sub
        gstrImagePath = pb.Tag
        frmImage.cfgConfiguration = cfgConfiguration
        frmImage.ShowDialog()
    End Sub

    Private Function ValidImageFile(ByVal strFileName As Object) As Boolean
        ' File.Exists returns False for Nothing or an empty path, so a box without a Tag also
        ' produces the warning.
        If Not System.IO.File.Exists(strFileName) Then
            MessageBox.Show("Unable to locate image file. Either the device may have been remove, or network access lost." & Environment.NewLine & Environment.NewLine & "Please refresh.", "File Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' There are three outcomes: the working string, or String.Empty after a configuration error or
    ''' a failed open. Callers must check for an empty result.
    ''' </summary>
    Public Function GetAccessConnectionString()
        If cfgConfiguration.DatabasePath = String.Empty Then
            MessageBox.Show("Critical configuration error encountered. Please contact ElmeDex support.", "Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Application.Exit does not stop this method, so the Return is still needed.
            Application.Exit()
            Return String.Empty
        End If

        Dim strConnectionString As String = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & cfgConfiguration.DatabasePath & ";Jet OLEDB:Database Password=DATABASE_PASSWORD_PLACEHOLDER;"
        Dim coConnection As New OleDbConnection
        coConnection.ConnectionString = strConnectionString
        Try
            ' The connection is opened only to prove the database is reachable, and closed again.
            ' Callers receive the connection string, not this connection.
            coConnection.Open()
            coConnection.Close()

        Catch ex As Exception
            ' Cancel ends the message loop; OK opens the configuration dialog. In both cases the
            ' method returns empty and does not retry.
            If MessageBox.Show("Critical database error encountered. The database could not be opened. If the RWPM database was stored on the network then you may have lost network access to it. " & Environment.NewLine & Environment.NewLine & "If you need to make changes to the configuration Options, then click OK. If you want to exit the application, click Cancel." & Environment.NewLine & Environment.NewLine & "Error is : " & ex.Message, "Database Error", MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = DialogResult.Cancel Then
                Application.ExitThread()
            Else
                DisplayConfigurationDialog()
            End If
            Return String.Empty
        End Try
        Return strConnectionString

    End Function

    Private Sub frmMechRW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        boolRunAsVM = False
        ' The match ignores case. The first element is the program path.
        For Each strArg In Environment.GetCommandLineArgs
            If strArg.ToUpper = "/VM" Then boolRunAsVM = True
        Next
        ' Settings from an earlier install are copied once, then the flag is cleared and saved so
        ' later starts skip this step.
        If My.Settings.UpgradeSettings Then
            My.Settings.Upgrade()
            My.Settings.UpgradeSettings = False
            My.Settings.Save()
        End If
        cfgConfiguration = New Configuration
        ' Mono centres a CenterScreen form after Load, which would move it off the saved place.
        Me.StartPosition = FormStartPosition.Manual
        Me.DesktopBounds = My.Settings.rectDeskTopBounds
        ' Location is set after DesktopBounds and overrides its position part. The size from the
        ' bounds is kept.
        Me.Location = My.Settings.pointDeskTopLocation


    End Sub


End Class
