' A modal settings dialog. Its Load handler fills the controls from My.Settings, and the browse
' buttons and the colour panel let the user choose folders, a database file and a colour. The OK
' handler checks the fields in order and can create the two image folders. It then copies every
' control into a new Configuration and calls its Save. Each failed check returns early with the
' dialog still open, so nothing is saved until all checks pass.
Imports System.IO

Public Class frmConfiguration

    ''' <summary>
    ''' Every early Return leaves DialogResult unset and the form open, so the user can correct the
    ''' field and press OK again.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click

        Dim conf As Configuration

        If txtImageDirectory.Text = "" Then
            MessageBox.Show("Roadworthy image directory details must be entered", "Configuration Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return

        End If

        If txtImagePoolDirectory.Text = "" Then
            MessageBox.Show("Image Pool directory details must be entered", "Configuration Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return

        End If

        If txtDatabasePath.Text = "" Then
            MessageBox.Show("Database path details must be entered", "Configuration Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return

        ElseIf Not File.Exists(txtDatabasePath.Text) Then

            If MessageBox.Show("The database does not exist in the location entered. Are you sure this is the correct location?", "Configuration Error", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

                Return

            End If

        End If

        ' Combines the company directory with VEHICLE_DF. If the company directory is empty,
        ' Path.Combine returns VEHICLE_DF alone, which is looked up relative to the current
        ' directory.
        If chkUseMechanic.Checked Then

            If Not File.Exists _
              (Path.Combine(txtMechanicCompanyDirectory.Text, VEHICLE_DF)) Then

                MessageBox.Show("Cannot find the Mechanic database files", "Configuration Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return

            End If

        End If

        ' Created only after validation, because its FirstTime value decides whether the location
        ' advice below is shown.
        conf = New Configuration()

        ' Contains is a plain substring test, not a path test. With company "C:\Mech" and image
        ' "D:\Img", it is False, so on a first run the prompt appears. An empty company directory
        ' is contained in every string, so with no company path the prompt never shows.
        If conf.FirstTime And (Not txtImageDirectory.Text.Contains(txtMechanicCompanyDirectory.Text) _
            Or Not txtImagePoolDirectory.Text.Contains(txtMechanicCompanyDirectory.Text)) Then

            If MessageBox.Show("It is recommended that the image directories are located under the Mechanic Company data directory so that backups are easier to perform. Your settings do not match this recommendation. " & _
                                Environment.NewLine & Environment.NewLine & _
                                "Do you want to continue with your selections (OK), or redo the image directory fields (Cancel)?", "Information", _
                                MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Cancel Then

                ' Cancel overwrites both image fields with defaults under the company directory
                ' and returns, so the user can review them before pressing OK again.
                PopulateImageDirectoryFields(True)
                Return

            End If

        End If

        ' The folders are created before anything is saved, so a saved path refers to an existing
        ' folder. On failure the offending field gets focus and nothing is written.
        If Not Directory.Exists(txtImageDirectory.Text) Then

            Try
                Directory.CreateDirectory(txtImageDirectory.Text)

            Catch ex1 As Exception
                MessageBox.Show("Unable to create Roadworthy Image directory " & txtImageDirectory.Text, "Configuration Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtImageDirectory.Focus()

                Return

            End Try

        End If

        ' CreateDirectory also creates missing parent folders, so a pool path nested below a
        ' not-yet-existing image path still succeeds.
        If Not Directory.Exists(txtImagePoolDirectory.Text) Then

            Try
                Directory.CreateDirectory(txtImagePoolDirectory.Text)

            Catch ex2 As Exception
                MessageBox.Show("Unable to create Image Pool directory " & txtImagePoolDirectory.Text, "Configuration Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtImagePoolDirectory.Focus()

                Return

            End Try


        End If

        With conf

            .ImagePoolDirectory = txtImagePoolDirectory.Text
            .ImageSize = nudImageSize.Value
            .RemoveFromCamera = chkRemoveFromCamera.Checked
            .DatabasePath = txtDatabasePath.Text
            .UseMechanic = chkUseMechanic.Checked
            .ImageDirectory = txtImageDirectory.Text
            .SelectionColour = pnlSelectionColour.BackColor
            .TopBannerText = txtPhotoEditTopText.Text
            .DisplayTopBanner = chkPhotoEditTop.Checked
            .DisplayLeftBanner = chkPhotoEditLeft.Checked
            .DisplayRightBanner = chkPhotoEditRight.Checked
            .EnlargePct = cboEnlargePct.Text
            .ThumbnailsOnly = chkThumbnailsOnly.Checked
            ' When the Mechanic option is off, both Mechanic paths are stored empty rather than
            ' kept from the text boxes.
            If chkUseMechanic.Checked Then
                .MechanicCompanyDirectory = txtMechanicCompanyDirectory.Text
                .MechanicAppDirectory = txtMechanicAppDirectory.Text
            Else
                .MechanicCompanyDirectory = String.Empty
                .MechanicAppDirectory = String.Empty
            End If
            .Save()

        End With

        ' Setting DialogResult lets the code that called ShowDialog learn that settings were
        ' saved.
        DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click

        DialogResult = DialogResult.Cancel
        Close()

    End Sub

    ''' <summary>
    ''' One handler serves four buttons. The sender is compared by reference to pick the dialog
    ''' caption and the starting folder, and then again to pick which text box receives the result.
    ''' Cancelling the folder dialog changes nothing.
    ''' </summary>
    Private Sub btnImageDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                  Handles btnImageDirectory.Click, btnImagePoolDirectory.Click, btnMechanicCompanyPath.Click, btnMechanicAppPath.Click

        fbdMechRW.Description = "Select "
        If ReferenceEquals(sender, btnImageDirectory) Then

            fbdMechRW.Description += "Roadworthy Image Directory"

            fbdMechRW.SelectedPath = txtImageDirectory.Text

        ElseIf ReferenceEquals(sender, btnImagePoolDirectory) Then

            fbdMechRW.Description += "Image Pool Directory"

            fbdMechRW.SelectedPath = txtImagePoolDirectory.Text

        ElseIf ReferenceEquals(sender, btnMechanicCompanyPath) Then

            fbdMechRW.Description += "Mechanic Company Directory"

            fbdMechRW.SelectedPath = txtMechanicCompanyDirectory.Text

        ElseIf ReferenceEquals(sender, btnMechanicAppPath) Then

            fbdMechRW.Description += "Mechanic Application Directory"

            fbdMechRW.SelectedPath = txtMechanicAppDirectory.Text

        End If

        If fbdMechRW.ShowDialog = Windows.Forms.DialogResult.OK Then


            If ReferenceEquals(sender, btnImageDirectory) Then

                txtImageDirectory.Text = fbdMechRW.SelectedPath

            ElseIf ReferenceEquals(sender, btnImagePoolDirectory) Then

                txtImagePoolDirectory.Text = fbdMechRW.SelectedPath

            ElseIf ReferenceEquals(sender, btnMechanicAppPath) Then

                txtMechanicAppDirectory.Text = fbdMechRW.SelectedPath

            ElseIf ReferenceEquals(sender, btnMechanicCompanyPath) Then

                txtMechanicCompanyDirectory.Text = fbdMechRW.SelectedPath

            End If

        End If

    End Sub

    Private Sub btnDatabasePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                  Handles btnDatabasePath.Click
        ofdMechRW.Title = "Select Database File"

        ' With CheckFileExists set, the dialog only accepts existing files of the two Access
        ' extensions.
        ofdMechRW.Filter = "Microsoft Access Files (.mdb)|*.mdb|Microsoft Access Files (.accdb)|*.accdb"
        ofdMechRW.DefaultExt = ".accdb"
        ofdMechRW.CheckFileExists = True
        ' Only a value containing a backslash is treated as a path. For "MechRW.accdb",
        ' InitialDirectory stays empty and the dialog chooses its own starting folder.
        If InStr(txtDatabasePath.Text, "\") <> 0 Then
            ofdMechRW.InitialDirectory = Path.GetDirectoryName(txtDatabasePath.Text)
        Else
            ofdMechRW.InitialDirectory = ""
        End If

        If ofdMechRW.ShowDialog = Windows.Forms.DialogResult.OK Then

            txtDatabasePath.Text = ofdMechRW.FileName

        End If

    End Sub

    ''' <summary>
    ''' Fills every control from My.Settings, then applies defaults: an image size of 0 or less
    ''' shows as 100, and an empty database path becomes MechRW.accdb beside the executable.
    ''' </summary>
    Private Sub frmConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtImagePoolDirectory.Text = My.Settings.strImagePoolDirectory
        nudImageSize.Value = IIf(My.Settings.intImageSize > 0, My.Settings.intImageSize, 100)
        txtDatabasePath.Text = My.Settings.strDatabasePath
        chkUseMechanic.Checked = My.Settings.blnUseMechanic
        txtMechanicCompanyDirectory.Text = My.Settings.strMechanicCompanyDirectory
        txtImageDirectory.Text = My.Settings.strImageDirectory
        pnlSelectionColour.BackColor = My.Settings.clrSelectColour
        chkRemoveFromCamera.Checked = My.Settings.blnRemoveFromCamera
        txtPhotoEditTopText.Text = My.Settings.strTopBannerText
        chkPhotoEditTop.Checked = My.Settings.boolDisplayTopBanner
        chkPhotoEditLeft.Checked = My.Settings.boolDisplayLeftBanner
        chkPhotoEditRight.Checked = My.Settings.boolDisplayRightBanner
        cboEnlargePct.Text = My.Settings.intEnlargePct
        chkThumbnailsOnly.Checked = My.Settings.boolThumbnailsOnly
        txtMechanicAppDirectory.Text = My.Settings.strMechanicAppDirectory

        ' Setting Checked above raises CheckedChanged only when the value changes, so the enabled
        ' state is applied directly here.
        txtPhotoEditTopText.Enabled = chkPhotoEditTop.Checked

        If txtDatabasePath.Text = String.Empty Then
            txtDatabasePath.Text = Path.Combine(Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath), "MechRW.accdb")
        End If

        ' Called explicitly for the same reason, so the Mechanic controls match the checkbox even
        ' when its value did not change.
        EnableMechanicDir()

    End Sub

    Private Sub pnlSelectionColour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                              Handles pnlSelectionColour.Click

        ' The picker starts from the saved colour, not the panel's current colour, so an unsaved
        ' choice made earlier in the session is not preselected.
        dlgColourPicker.Color = My.Settings.clrSelectColour

        If dlgColourPicker.ShowDialog = Windows.Forms.DialogResult.OK Then

            pnlSelectionColour.BackColor = dlgColourPicker.Color

        End If

    End Sub

    Private Sub chkUseMechanic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                        Handles chkUseMechanic.CheckedChanged

        EnableMechanicDir()

    End Sub

    ''' <summary>
    ''' Enables or disables the label, text box and browse button for both Mechanic directories
    ''' together, following chkUseMechanic.
    ''' </summary>
    Sub EnableMechanicDir()

        lblMechanicCompanyDirectory.Enabled = chkUseMechanic.Checked
        txtMechanicCompanyDirectory.Enabled = chkUseMechanic.Checked
        btnMechanicCompanyPath.Enabled = chkUseMechanic.Checked
        lblMechanicAppDirectory.Enabled = chkUseMechanic.Checked
        txtMechanicAppDirectory.Enabled = chkUseMechanic.Checked
        btnMechanicAppPath.Enabled = chkUseMechanic.Checked

    End Sub

    Private Sub chkPhotoEditTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPhotoEditTop.CheckedChanged
        txtPhotoEditTopText.Enabled = chkPhotoEditTop.Checked
    End Sub

    ''' <summary>
    ''' With noTest True, both fields are overwritten; with False, only empty fields are filled. The
    ''' pool path is built from the image field after it is set, so company "C:\Mech" gives
    ''' "C:\Mech\Images" and "C:\Mech\Images\Pool".
    ''' </summary>
    Private Sub PopulateImageDirectoryFields(ByVal noTest As Boolean)

        If noTest Or txtImageDirectory.Text = String.Empty Then

            txtImageDirectory.Text = Path.Combine(txtMechanicCompanyDirectory.Text, "Images")

        End If

        If noTest Or txtImagePoolDirectory.Text = String.Empty Then

            txtImagePoolDirectory.Text = Path.Combine(txtImageDirectory.Text, "Pool")

        End If


    End Sub

    ''' <summary>
    ''' Suggests a default only when the field is empty and a company directory is known, so typed
    ''' values are never replaced.
    ''' </summary>
    Private Sub txtImageDirectory_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImageDirectory.Enter

        If txtImageDirectory.Text = String.Empty And txtMechanicCompanyDirectory.Text <> String.Empty Then

            txtImageDirectory.Text = Path.Combine(txtMechanicCompanyDirectory.Text, "Images")

        End If


    End Sub

    Private Sub txtImagePoolDirectory_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImagePoolDirectory.Enter
        ' The pool default is built from the image field, not the company directory. If the image
        ' field is still empty, Path.Combine yields just "Pool".
        If txtImagePoolDirectory.Text = String.Empty And txtMechanicCompanyDirectory.Text <> String.Empty Then

            txtImagePoolDirectory.Text = Path.Combine(txtImageDirectory.Text, "Pool")

        End If
    End Sub
End Class
