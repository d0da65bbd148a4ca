' Handles roadworthy certificates (RWCs) and the form's menu commands against an Access database
' reached through OleDb. An RWC is added to the vehicle in cboCode, either picked from cboRoadWCNo
' or typed into a prompt. A number already stored for another vehicle goes to RWCExistsReAssign
' instead. That method repoints the RWC row, then moves, renames and restamps each linked picture
' file through AddTextToPhoto, which burns text banners and a picture-ID tag into the JPEG. Each
' database method opens and closes its own connection, built from GetAccessConnectionString, and
' quits silently when that string is empty. The cfgConfiguration.UseMechanic flag switches which
' vehicle identifier (rego or created number) is stored and shown.
Imports System.Data.OleDb
Imports System.IO


''' <summary>
''' Mechanic & Rego Reconcilation
''' </summary>
Partial Friend Class frmMechRW
    Inherits System.Windows.Forms.Form

#Region "Methods for tpgRoadWorthy - Regarding RWC"

    ''' <summary>
    ''' Proecsses an add new RWC to DB
    ''' </summary>
    Private Sub btnAddRWC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRWC.Click
        Dim oConnection As New OleDb.OleDbConnection
        Dim oCommand As OleDb.OleDbCommand
        Dim oReader As OleDb.OleDbDataReader
        Dim intAddedItemIndex As Integer
        Dim strRegoToAlter As String
        Dim strCurrentRWC As String
        Dim strCreatedNumber As String
        Dim strSQL As String
        Dim objPrompt As frmTextPrompt
        
#Disable Warning BC42014 ' Variable 'oCommand' is used before it has been assigned a value. A null reference exception could result at runtime.
#Disable Warning BC42014 ' Variable 'strRegoToAlter' is used before it has been assigned a value. A null reference exception could result at runtime.

        'First check that a combobox is selected
        oConnection.ConnectionString = GetAccessConnectionString()
        ' An empty connection string means no database is configured, so the click does nothing.
        If oConnection.ConnectionString = String.Empty Then
            Exit Sub
        End If
        strRegoToAlter = cboCode.Text.Trim
        strCurrentRWC = cboRoadWCNo.Text.Trim
        ' RWC_ALL is the combo's show-all entry, not a certificate number, so it counts as no RWC
        ' chosen.
        If strCurrentRWC = RWC_ALL Then strCurrentRWC = String.Empty
        If strRegoToAlter = String.Empty Then
            MessageBox.Show("You must add RWC to a vehicle registration. Please locate or add the vehicle first.", "RWC Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'If RWC already exists in combobox, then it is already in DB (does not have to be in listing of dropdown, if ShowAll is selected
        If cboRoadWCNo.Items.IndexOf(strCurrentRWC) > -1 Then strCurrentRWC = String.Empty
        ' The rego test always holds here, because an empty rego has already exited above.
        If strCurrentRWC = String.Empty And (strRegoToAlter <> String.Empty) Then 'Need to get new RWC number from user
            objPrompt = New frmTextPrompt
            objPrompt.SetForm("Enter Roadworthy Certificate", "Enter the Roadworthy Certificate ID for registration " & strRegoToAlter)
            ' Cancel or an empty entry leaves the database untouched.
            If objPrompt.ShowDialog = MsgBoxResult.Ok Then
                strCurrentRWC = objPrompt.GetText.Trim
                If (strCurrentRWC = String.Empty) Then
                    MessageBox.Show("Not a valid value for RWC", "RWC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else
                Exit Sub 'Don't save anything
            End If

            ' The apostrophe check runs in both branches, so no RWC containing a quote reaches the
            ' database.
            If strCurrentRWC.Contains("'") Then
                MessageBox.Show("The entered RWC contains invalid characters.", "RWC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            'Now determine if RWC exists for a different vehicle
            oConnection.Open()
            oCommand = New OleDb.OleDbCommand("SELECT VehicleCode FROM RWC WHERE RWCNo = ?", oConnection)
            oCommand.Parameters.AddWithValue("@RWCNo", strCurrentRWC)
            oReader = oCommand.ExecuteReader
            ' A typed number already in the RWC table belongs to some vehicle, so the user is
            ' offered a reassignment instead of a duplicate insert; RWCExistsReAssign asks its own
            ' confirmation and opens its own connection.
            If oReader.HasRows Then    'This should not happen - Update the RWC to this vehicle
                oReader.Read()
                Me.Cursor = Cursors.WaitCursor
                RWCExistsReAssign(strCurrentRWC, oReader("VehicleCode").ToString)
                Me.Cursor = Cursors.Default
                oReader.Close()
                oConnection.Close()
                Exit Sub
            End If
        Else
            'need to see if the RWC was selected from the dropdown, and is already in RWC table for a different vehicle
            'Which can happen if ShowAll is selected at any time
            If strCurrentRWC.Contains("'") Then
                MessageBox.Show("The entered RWC contains invalid characters.", "RWC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            oConnection.Open()
            oCommand = New OleDb.OleDbCommand("SELECT RWCNo, VehicleCode FROM RWC WHERE RWCNo = ?", oConnection)
            oCommand.Parameters.AddWithValue("@RWCNo", strCurrentRWC)
            oReader = oCommand.ExecuteReader
            If oReader.HasRows Then    'This should not happen - Update the RWC to this vehicle
                oReader.Read()
                Me.Cursor = Cursors.WaitCursor
                RWCExistsReAssign(strCurrentRWC, oReader("VehicleCode").ToString)
                Me.Cursor = Cursors.Default
                oReader.Close()
                oConnection.Close()
                Exit Sub
            Else
                ' Button1 (Yes) is the default, so pressing Enter confirms the add.
                If MessageBox.Show("Do you want to add RWC '" & strCurrentRWC & "' to vehicle '" & strRegoToAlter & "'?", "Add RWC", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    oReader.Close()
                    oConnection.Close()
                    Exit Sub
                End If
            End If
        End If


        'We have the RWCNo that is not in the RWC table, and the Rego it should be added to
        'Create a new RWC entry

        strCreatedNumber = cboCode.Text
        ' In mechanic mode the RWC row is keyed by the current vehicle's created number rather
        ' than the rego text, matching what FindByRWC and RWCExistsReAssign map back through
        ' FindMechanicVehicleDataByCreateNum.
        If cfgConfiguration.UseMechanic Then strCreatedNumber = strCurrentMechanicCreatedNumber

        ' The Created time is formatted into the SQL text, with minute precision, for example
        ' '2024-03-05 14:07'.
        strSQL = "INSERT INTO RWC (RWCNo, VehicleCode, Created) VALUES (?, ?, '" & _
                            Format(Now(), "yyyy-MM-dd HH:mm") & "')"

        oCommand = New OleDb.OleDbCommand(strSQL, oConnection)
        ' OleDb binds parameters by position, not by name, so these Add calls must stay in the
        ' same order as the ? placeholders.
        oCommand.Parameters.AddWithValue("@RWCNo", strCurrentRWC)
        oCommand.Parameters.AddWithValue("@VehicleCode", strCreatedNumber)
        oCommand.ExecuteNonQuery()

        oReader.Close()
        oConnection.Close()

        ' The new number is appended and selected, so the RWC tab shows it without a reload.
        intAddedItemIndex = cboRoadWCNo.Items.Add(strCurrentRWC)
        cboRoadWCNo.SelectedIndex = intAddedItemIndex

    End Sub

    ''' <summary>
    ''' Reassign a RWC that has already been used
    ''' </summary>
    Public Sub RWCExistsReAssign(ByVal strRWC As String, ByVal strOldRego As String)
        Dim strOldCreateNumber As String
        Dim strNewCreateNumber As String
        Dim strNewRego As String
        Dim oConnection As OleDb.OleDbConnection
        Dim oCommand As OleDb.OleDbCommand
        Dim oReader As OleDb.OleDbDataReader
        Dim objVehicleOld As MechanicStructures.VehicleType_ShortSpec
        Dim strSQL As String
        Dim strTargetFolder As String
        Dim strNewFullFilepath As String
        Dim strOldFullFilepath As String
        Dim intPictureID As Integer
        Dim intFileCounter As Integer
        Dim objPictureRecord As clsPictureRecord
        Dim strTestFileName As String

        ' The number is upper-cased before it is used in the UPDATE, the PICTURE lookup, the
        ' folder path, the file name and the stamped text.
        strRWC = strRWC.ToUpper
        strOldCreateNumber = strOldRego                         'Create number are same for both old and new Rego
        strNewCreateNumber = cboCode.Text                       'Rego number is what is normally displayed in Rego field
        strNewRego = cboCode.Text
        ' The SQL below filters on strOldCreateNumber and stores strNewCreateNumber. In mechanic
        ' mode the old value becomes the Code of the vehicle found by the stored VehicleCode, and
        ' the new value becomes the CreatedNumber of the vehicle found by the rego in cboCode.
        If cfgConfiguration.UseMechanic Then
            'Mechanic is using create numbers rather than rego in fields display for user
            'Get the rego that Mechanic uses to display in boxes
            objVehicleOld = FindMechanicVehicleDataByCreateNum(strOldRego)
            strOldCreateNumber = objVehicleOld.Code
            'Get new create Number for selected rego
            objVehicleOld = FindVehicleInMechanicList(strNewRego)
            strNewCreateNumber = objVehicleOld.CreatedNumber
        End If

        'We have the RWCNo that is not in the RWC table, and the Rego it should be added to
        'Create a new RWC entry
        If MessageBox.Show("RWC '" & strRWC & "' has already been used for vehicle '" & strOldRego & "'. Do you want attach it to vehicle " & strNewRego & "?", _
                           "RWC Error", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        oConnection = New OleDb.OleDbConnection
        oConnection.ConnectionString = GetAccessConnectionString()

        If oConnection.ConnectionString = String.Empty Then
            Exit Sub
        End If

        strSQL = "UPDATE RWC SET VehicleCode = ? WHERE RWCNo = ?"
        oConnection.Open()
        oCommand = New OleDb.OleDbCommand(strSQL, oConnection)
        ' Parameter order matters here too: the SET value comes before the WHERE key.
        oCommand.Parameters.AddWithValue("@VehicleCode", strNewCreateNumber)
        oCommand.Parameters.AddWithValue("@RWCNo", strRWC)
        ' The RWC row is updated before any picture is looked at, so it stays reassigned even if
        ' no pictures are found or a file move later throws.
        oCommand.ExecuteNonQuery()

        'Move Rego Pictures
        strSQL = "SELECT PictureID, FileName FROM PICTURE WHERE VehicleCode = ? AND RWCCode = ?"
        oCommand = New OleDb.OleDbCommand(strSQL, oConnection)
        oCommand.Parameters.AddWithValue("@VehicleCode", strOldCreateNumber)
        oCommand.Parameters.AddWithValue("@RWCCode", strRWC)
        oReader = oCommand.ExecuteReader
        ' With no matching picture rows, the method exits here, so the image tab is not marked
        ' dirty and FindVehicle is not called.
        If oReader.HasRows = False Then
            MessageBox.Show("No image records located for RWC " & strRWC & ". No image update performed", "Nothing Found", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            oReader.Close()
            oConnection.Close()
            Exit Sub
        End If
        strTargetFolder = String.Empty
        strOldFullFilepath = String.Empty

        ' Pictures go to ImageDirectory\<vehicle>\<RWC>, where the vehicle folder is the created
        ' number in mechanic mode or the rego otherwise.
        If cfgConfiguration.UseMechanic Then
            strTargetFolder = cfgConfiguration.ImageDirectory & "\" & strNewCreateNumber & "\" & strRWC
        Else
            strTargetFolder = cfgConfiguration.ImageDirectory & "\" & strNewRego & "\" & strRWC
            ' Outside mechanic mode "0" is the created number passed to UpdateRegoAndRWC, and it
            ' is set only after the folder path has been built.
            strNewCreateNumber = "0"
        End If

        If Directory.Exists(strTargetFolder) = False Then Directory.CreateDirectory(strTargetFolder)
        Do While oReader.Read
            strOldFullFilepath = CType(oReader.Item("FileName"), String)
            intPictureID = oReader.Item("PictureID")
            ' Each picture gets the base name <rego>_<RWC> with its old extension, made valid by
            ' MakeFileNameValid; several pictures share this base, so the loop below makes each
            ' one unique.
            strNewFullFilepath = strTargetFolder & "\" & MakeFileNameValid(strNewRego & "_" & strRWC & Path.GetExtension(strOldFullFilepath))

            strTestFileName = strNewFullFilepath
            intFileCounter = 0
            ' Suffixes count up from 0. If ABC1_RW9.jpg exists, ABC1_RW9_0.jpg is tried, then
            ' ABC1_RW9_1.jpg, and so on until a name is free.
            Do While IO.File.Exists(strTestFileName)
                strTestFileName = IO.Path.Combine(strTargetFolder, Path.GetFileNameWithoutExtension(strNewFullFilepath) & "_" & intFileCounter.ToString & Path.GetExtension(strNewFullFilepath))
                intFileCounter = intFileCounter + 1
            Loop


            objPictureRecord = New clsPictureRecord(oConnection.ConnectionString)
            ' The picture row gets the new rego, RWC and created number before the file moves; its
            ' FileName is updated only after the move and stamp succeed.
            objPictureRecord.UpdateRegoAndRWC(intPictureID, strNewRego, strRWC, strNewCreateNumber)

            ' The stamp is applied to the file at its new path, so the audit text records the old
            ' and new locations.
            File.Move(strOldFullFilepath, strTestFileName)
            objPictureRecord.CreateAuditRecord(intPictureID, "Move picture from " & strOldFullFilepath & " to " & strTestFileName)
            If cfgConfiguration.UseMechanic Then
                AddTextToPhoto(strTestFileName, strNewCreateNumber & "/" & strNewRego & "/" & strRWC, intPictureID)    'Stamp new photo
            Else
                AddTextToPhoto(strTestFileName, strNewRego & "/" & strRWC, intPictureID)    'Stamp new photo
            End If
            objPictureRecord.UpdateFileName(intPictureID, strTestFileName)

        Loop
        ' The flag tells the image tab that its pictures changed and need reloading.
        boolImageTabDirty = True

        oReader.Close()
        oConnection.Close()

        ' FindVehicle reloads the vehicle details so the reassigned RWC shows on the form.
        FindVehicle()   'Reload the details on RO tab

    End Sub

#End Region
#Region "Image Processing / Overlay Images / Text"

    ''' <summary>
    ''' Adds rego and rwc onto a photo bottom left. Text can be read off image, and found when images are exported for NaTRO
    ''' </summary>
    Public Sub AddTextToPhoto(ByVal inFile As String, ByVal strBottomLeftText As String, ByVal inPictureID As Integer)
        Dim bmpNewPhoto As Bitmap
        Dim bmpOldPhoto As Bitmap
        Dim rectNewPhoto As Rectangle
        Dim grpNewPhoto As Graphics
        Dim cfontDraw As Font
        Dim intImageHeightOriginal As Integer
        Dim intImageWidthOriginal As Integer
        Dim objPropertyItem As System.Drawing.Imaging.PropertyItem
        Dim bytPictureID() As Byte
        Dim intBorderHeight As Integer
        Dim intAddedHeight As Integer
        Dim objSourcePropertyItem As System.Drawing.Imaging.PropertyItem
        Dim strTimestamp As String
        Dim objStringSize As SizeF

        ' AddTextToPhoto rewrites inFile in place as a JPEG. It adds a black 3% band on top for
        ' TopBannerText and one at the bottom if either side banner is on, and writes the picture
        ' ID into a property tag.
        intAddedHeight = 0
        bmpOldPhoto = New Bitmap(inFile)
        intImageWidthOriginal = bmpOldPhoto.Width
        intImageHeightOriginal = bmpOldPhoto.Height
        ' For a 4000x3000 photo, Integer conversion gives 90 px per band; with top and bottom
        ' bands the canvas is 4000x3180.
        intBorderHeight = intImageHeightOriginal * 0.03
        If cfgConfiguration.DisplayTopBanner Then intAddedHeight = intAddedHeight + intBorderHeight
        If cfgConfiguration.DisplayLeftBanner Or cfgConfiguration.DisplayRightBanner Then intAddedHeight = intAddedHeight + intBorderHeight
        bmpNewPhoto = New Bitmap(intImageWidthOriginal, intImageHeightOriginal + intAddedHeight)
        bmpNewPhoto.SetResolution(bmpOldPhoto.HorizontalResolution, bmpOldPhoto.VerticalResolution)
        grpNewPhoto = Graphics.FromImage(bmpNewPhoto)

        rectNewPhoto = New Rectangle(0, 0, bmpNewPhoto.Width, bmpNewPhoto.Height)
        Dim rgnNewPhoto As New Region(rectNewPhoto)
        ' The whole canvas is painted black first, so the bands behind the text are black wherever
        ' the photo does not cover them.
        grpNewPhoto.FillRegion(Brushes.Black, rgnNewPhoto)
        rgnNewPhoto.Dispose()

        If cfgConfiguration.DisplayTopBanner Then
            ' With a top banner the original is shifted down by one band, so the bottom-band text
            ' y positions add intBorderHeight.
            grpNewPhoto.DrawImage(bmpOldPhoto, New Point(0, intBorderHeight))
        Else
            grpNewPhoto.DrawImage(bmpOldPhoto, New Point(0, 0))
        End If

        Dim intFontHeight As Integer
        ' The text is 80% of the band height, for example 72 px in a 90 px band.
        intFontHeight = intBorderHeight * 0.8
        cfontDraw = New Font("Arial", intFontHeight, FontStyle.Bold, GraphicsUnit.Pixel)


        'Left side - Key info
        If cfgConfiguration.DisplayLeftBanner Then
            If strBottomLeftText <> String.Empty Then
                If cfgConfiguration.DisplayTopBanner Then
                    ' The bottom band starts right below the photo, shifted one band down when a
                    ' top banner exists; with the numbers above the text y is 3000 + 90 + 2 =
                    ' 3092.
                    grpNewPhoto.DrawString(strBottomLeftText, cfontDraw, Brushes.White, New Point(2, intImageHeightOriginal + intBorderHeight + 2))
                Else
                    grpNewPhoto.DrawString(strBottomLeftText, cfontDraw, Brushes.White, New Point(2, intImageHeightOriginal + 2))
                End If
            End If
        End If

        'Right side - date / time
        If cfgConfiguration.DisplayRightBanner Then
            ' The timestamp shows when the stamp was applied, not when the photo was taken.
            strTimestamp = Now.ToString("dd-MMM-yyyy HH:mm:ss")
            If strTimestamp <> String.Empty Then
                'right justify
                objStringSize = grpNewPhoto.MeasureString(strTimestamp, cfontDraw)
                If cfgConfiguration.DisplayTopBanner Then
                    ' The measured width right-aligns the text 2 px from the canvas's right edge.
                    grpNewPhoto.DrawString(strTimestamp, cfontDraw, Brushes.White, New Point(bmpNewPhoto.Width - objStringSize.Width - 2, intImageHeightOriginal + intBorderHeight + 2))
                Else
                    grpNewPhoto.DrawString(strTimestamp, cfontDraw, Brushes.White, New Point(bmpNewPhoto.Width - objStringSize.Width - 2, intImageHeightOriginal + 2))
                End If
            End If
        End If

        'Top Message
        If cfgConfiguration.DisplayTopBanner Then grpNewPhoto.DrawString(cfgConfiguration.TopBannerText, cfontDraw, Brushes.White, New Point(2, intBorderHeight * 0.1))

        'Copy all Properties from source Image. LEAVE EXIF tags to the end
        For Each objSourcePropertyItem In bmpOldPhoto.PropertyItems
            ' The source metadata is copied before the ID tag is set, so a source tag with the
            ' same ID is overwritten rather than kept.
            bmpNewPhoto.SetPropertyItem(objSourcePropertyItem)
        Next
        ' The first copied property item is reused as a template to write tag &H3EF0 holding the
        ' picture ID. A photo without any (a stripped image or a screenshot) gets a new item.
        If bmpNewPhoto.PropertyItems.Length > 0 Then
            objPropertyItem = bmpNewPhoto.PropertyItems(0)
        Else
            ' PropertyItem has no public constructor, so an empty instance is made without one.
            objPropertyItem = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(System.Drawing.Imaging.PropertyItem))
        End If
        objPropertyItem.Id = OVERNET_PROPERTY_ID
        ' Type 4 is the EXIF LONG type, a 4-byte integer, which matches the 4 bytes BitConverter
        ' gives for an Integer ID.
        objPropertyItem.Type = 4
        objPropertyItem.Len = 4
        bytPictureID = System.BitConverter.GetBytes(inPictureID)
        objPropertyItem.Value = bytPictureID
        bmpNewPhoto.SetPropertyItem(objPropertyItem)

        ' A Bitmap loaded from a file keeps that file locked, so the source is disposed before the
        ' new image is saved over the same path.
        bmpOldPhoto.Dispose()
        GC.Collect()
        bmpNewPhoto.Save(inFile, System.Drawing.Imaging.ImageFormat.Jpeg)
        cfontDraw.Dispose()
        grpNewPhoto.Dispose()
        bmpNewPhoto.Dispose()
        GC.Collect()
    End Sub


#End Region
#Region "Menu Control Click Handles"

    'Menu items
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click, AboutToolStripMenuItem1.Click
        Dim objAbout As New frmAboutBox
        objAbout.ShowDialog()
    End Sub

    Public Sub PrintDocument(ByVal strText As String)
        ' Prints plain text in 10-point Verdana through clsPCPrint.
        Dim pcPrint As clsPCPrint
        pcPrint = New clsPCPrint
        pcPrint.PrinterFont = New System.Drawing.Font("Verdana", 10)
        pcPrint.TextToPrint = strText
        pcPrint.Print()
    End Sub
    Public Sub PrintImage(ByVal strText As String)
        Dim pcPrint As clsPCPrint
        pcPrint = New clsPCPrint
        ' The argument is an image file path, not text, and is passed straight to PrintImageFile.
        pcPrint.PrintImageFile(strText)
    End Sub

    Private Sub PrintToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem1.Click
        ' The picture box Tag holds the image file path; an invalid path means nothing is printed.
        If ValidImageFile(currentPictureBox.Tag) = False Then Exit Sub
        PrintImage(currentPictureBox.Tag)
    End Sub

    Private Sub EnlargeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles EnlargeToolStripMenuItem.Click
        EnlargePicture(currentPictureBox)
    End Sub

    Private Sub AuthoriseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuthoriseToolStripMenuItem1.Click, AuthorisationToolStripMenuItem.Click
        Dim objAuthorisation As frmAuthorisation

        ' Authorisation is re-checked only if the dialog returns OK.
        objAuthorisation = New frmAuthorisation(cfgConfiguration.UsingMechanicApplication, cfgConfiguration.MechanicAppDirectory, boolRunAsVM)
        If objAuthorisation.ShowDialog = System.Windows.Forms.DialogResult.OK Then CheckAuthorisation()

    End Sub

    ''' <summary>
    ''' CheckAuthorisation loops until the stored authorisation passes or the user cancels, and a
    ''' failed check ends the application.
    ''' </summary>
    Public Sub CheckAuthorisation()
        Dim boolAuthoriseGood As Boolean = False
        Dim strFailMessage As String
        Dim objAuthorisationForm As frmAuthorisation

        ' objAuthorisation is a form-level field, so the result of this check stays on the form
        ' after the method returns.
        objAuthorisation = New Authorisation(cfgConfiguration.UsingMechanicApplication, cfgConfiguration.MechanicAppDirectory, boolRunAsVM)
        Do While boolAuthoriseGood = False
            strFailMessage = String.Empty
            Select Case objAuthorisation.AuthorityCheck
                Case Authorisation.AuthorityCodes.AUTHORISED
                    boolAuthoriseGood = True
                    Exit Do
                ' A missing authorisation file opens the configuration dialog; on OK the check
                ' runs again by recursion, and this level then counts as passed. On any other
                ' result the loop ends unauthorised.
                Case Authorisation.AuthorityCodes.NO_FILE
                    strFailMessage = "Location of Authorisation Numbers was in error. Either you need Authorisation before you can use this application, or possibly you have a network connection issue."

                    If DisplayConfigurationDialog() = Windows.Forms.DialogResult.OK Then
                        CheckAuthorisation()
                        boolAuthoriseGood = True
                    End If
                    Exit Do
                Case Authorisation.AuthorityCodes.DATE_EXPIRED
                    strFailMessage = "This application's license period has expired"
                Case Authorisation.AuthorityCodes.INVALID_TERMINAL
                    strFailMessage = "This terminal is not authorised to use this application"
                Case Authorisation.AuthorityCodes.NOT_AUTHORISED
                    strFailMessage = "This terminal is not authorised to use this application"
                Case Authorisation.AuthorityCodes.TRIAL_EXPIRED
                    strFailMessage = "Your trial period for this application has expired"
                ' A trial warning only informs the user and still counts as authorised.
                Case Authorisation.AuthorityCodes.TRIAL_WARNING
                    MessageBox.Show("Trial period for this application will end on " & objAuthorisation.GetTrialEndDate.ToLongDateString & ".", "Trial Warning", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    boolAuthoriseGood = True
                    Exit Do
            End Select
            ' The failure reason and the prompt are joined with a period, so each reason is
            ' written without a closing full stop.
            If MessageBox.Show(strFailMessage & ". Please enter ElmeDex Authority Numbers (OK), or exit the application (Cancel)", "Authority Check", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Cancel Then Exit Do
            objAuthorisationForm = New frmAuthorisation(cfgConfiguration.UsingMechanicApplication, cfgConfiguration.MechanicAppDirectory, boolRunAsVM)
            If objAuthorisationForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' The check object is rebuilt only after the user saves new numbers; otherwise the
                ' next pass repeats the same check.
                objAuthorisation = New Authorisation(cfgConfiguration.UsingMechanicApplication, cfgConfiguration.MechanicAppDirectory, boolRunAsVM)
            End If
        Loop  'Repeatedly loop until user enters correct value, or they click exit button

        ' Cancelling, or a failed configuration dialog, leaves the flag False and closes the
        ' application.
        If boolAuthoriseGood = False Then Application.Exit()    'Exit app

    End Sub

    Private Sub FindByRWCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindByRWCToolStripMenuItem.Click, FindByRWCToolStripMenuItem1.Click
        Dim oConnection As New OleDb.OleDbConnection
        Dim oConnectionRWC As OleDb.OleDbConnection
        Dim oCommand As OleDb.OleDbCommand
        Dim oReader As OleDb.OleDbDataReader
        Dim intFoundIndex As Integer
        Dim strVehicleCode As String
        Dim objPrompt As frmTextPrompt
        Dim strRWC As String
        Dim lstRWC As New List(Of String)
        Dim objVehicle_Min As MechanicStructures.VehicleType_ShortSpec


        oConnection.ConnectionString = GetAccessConnectionString()
        If oConnection.ConnectionString = String.Empty Then
            Exit Sub
        End If

        oConnection.Open()
        ' Every stored RWC number fills the prompt's dropdown, so the user can pick one as well as
        ' type it.
        oCommand = New OleDb.OleDbCommand("SELECT RWCNo FROM RWC", oConnection)
        oReader = oCommand.ExecuteReader

        Do While oReader.Read
            lstRWC.Add(oReader.Item("RWCNo"))
        Loop

        objPrompt = New frmTextPrompt
        objPrompt.SetForDropdown(lstRWC)
        objPrompt.SetForm("Enter Roadworthy Certificate", "Enter the Roadworthy Certificate you want to find:")
        strRWC = String.Empty
        If objPrompt.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Input is upper-cased before the lookup, matching the upper-cased form
            ' RWCExistsReAssign stores.
            strRWC = objPrompt.GetText.Trim.ToUpper
            If strRWC = String.Empty Then
                MessageBox.Show("Not a valid value for RWC.", "RWC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                oReader.Close()
                oConnection.Close()
                Exit Sub
            End If
        Else
            oReader.Close()
            oConnection.Close()
            Exit Sub
        End If

        ' A second connection runs the lookup while the first reader is still open.
        oConnectionRWC = New OleDb.OleDbConnection
        oConnectionRWC.ConnectionString = GetAccessConnectionString()
        If oConnectionRWC.ConnectionString = String.Empty Then
            Exit Sub
        End If
        oConnectionRWC.Open()

        oCommand = New OleDb.OleDbCommand("SELECT VehicleCode FROM RWC WHERE RWCNo = ?", oConnectionRWC)
        oCommand.Parameters.AddWithValue("@RWCNo", strRWC)
        oReader = oCommand.ExecuteReader
        If oReader.HasRows Then
            oReader.Read()
            ' The stored vehicle code is trimmed, so trailing spaces do not stop the cboCode match
            ' below.
            strVehicleCode = oReader.Item("VehicleCode").Trim

            If cfgConfiguration.UseMechanic Then
                ' In mechanic mode the table holds created numbers, so the value is turned into
                ' the vehicle Code shown in cboCode before the search.
                objVehicle_Min = FindMechanicVehicleDataByCreateNum(strVehicleCode)
                strVehicleCode = objVehicle_Min.Code
            End If

            intFoundIndex = cboCode.Items.IndexOf(strVehicleCode)
            If intFoundIndex < 0 Then
                MessageBox.Show("Unable to locate vehicle '" & strVehicleCode & "' in Mechanic for RWC '" & strRWC & "'!", "RWC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                cboCode.SelectedIndex = intFoundIndex
                ' Pending UI messages from the vehicle selection are handled before the RWC list
                ' is searched.
                Application.DoEvents()
                ' The list holds each RWC as it was entered, so it is matched without regard to
                ' case. If the RWC is not in the list, -1 clears the selection.
                cboRoadWCNo.SelectedIndex = cboRoadWCNo.FindStringExact(strRWC)
                ' On success the roadworthy tab is shown with the vehicle and the RWC selected.
                tabMechRW.SelectedTab = tpgRoadWorthy
            End If
        Else
            MessageBox.Show("Unable to locate RWC '" & strRWC & "' in the database.", "RWC Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The first reader and both connections are closed only here, on the paths that reach the
        ' second lookup.
        oReader.Close()
        oConnection.Close()
        oConnectionRWC.Close()
    End Sub

#End Region


End Class
