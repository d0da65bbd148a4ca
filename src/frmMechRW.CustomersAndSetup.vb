' Finds customers' vehicles, fills the vehicle code list, deletes and inspects stored pictures,
' and handles first-run setup, all switching between a Mechanic data set and an Access database
' according to cfgConfiguration.UseMechanic. PopulateVehicleDropDown fills cboCode and, in
' Mechanic mode, also replaces lstVehicles, which FindByCustomerToolStripMenuItem_Click later
' reads, so it must run before a customer search can find anything. Both lookup paths end by
' selecting an entry in cboCode by matching a vehicle Code against its items. The picture handlers
' mark the matching tab dirty, call DeleteSelectedPictures on that tab's panel and then
' RedrawImages. GetImagePropertyItemValue is shared by the property display and
' GetOverNetRecordIDFromFile to read the record ID stored inside an image file.
Imports System.IO
Imports System.Data.OleDb

Partial Friend Class frmMechRW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a customer and then selects that customer's vehicle in cboCode. Selection works by
    ''' looking up a Code in cboCode.Items, so a code missing from the list gives IndexOf -1, which
    ''' leaves nothing selected.
    ''' </summary>
    Private Sub FindByCustomerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindByCustomerToolStripMenuItem.Click

        Dim lstOwnerList As New List(Of String)
        Dim frmPromptCustomer As frmTextPrompt
        Dim strSearchName As String = String.Empty
        frmPromptCustomer = New frmTextPrompt

        If cfgConfiguration.UseMechanic Then

            ' Code for extracting data from Mechanic

            For Each VehicleEntry As MechanicStructures.VehicleType_ShortSpec In lstVehicles
                ' Owner codes for cash and counter sales and the "[]" placeholder are left out of
                ' the customer list. The match is exact, so padded or lower-case forms of these
                ' codes would still be listed.
                If Not (VehicleEntry.OwnerCode = "CASH SALE" Or VehicleEntry.OwnerCode = "CUST SALE" Or VehicleEntry.OwnerCode = "[]") Then
                    ' The IndexOf test keeps each owner code only once in the dropdown.
                    If lstOwnerList.IndexOf(VehicleEntry.OwnerCode) = -1 Then
                        lstOwnerList.Add(VehicleEntry.OwnerCode)
                    End If
                End If
            Next

            lstOwnerList.Sort()

            With frmPromptCustomer
                .SetForDropdown(lstOwnerList)
                .SetForm("Enter Customer Name", "Enter the Customer name you want to find:")
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The entry is trimmed and upper-cased. The match below is exact, so only
                    ' owners whose OwnerCode is already upper case with no surrounding spaces are
                    ' found.
                    strSearchName = .GetText.Trim.ToUpper
                    If strSearchName = String.Empty Then
                        MessageBox.Show("Invalid Selection.", "Dialog Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

            End With

            ' Collects every vehicle whose owner matches, including any of that owner's vehicles
            ' that PopulateVehicleDropDown left out of cboCode.
            Dim lstSelectedCustomerVehicleList As New List(Of MechanicStructures.VehicleType_ShortSpec)
            For Each VehicleEntry As MechanicStructures.VehicleType_ShortSpec In lstVehicles
                If VehicleEntry.OwnerCode = strSearchName Then
                    lstSelectedCustomerVehicleList.Add(VehicleEntry)
                End If
            Next

            If lstSelectedCustomerVehicleList.Count > 0 Then
                Dim lstVehicleList As New List(Of VehicleRecord)
                For Each VehicleEntry As MechanicStructures.VehicleType_ShortSpec In lstSelectedCustomerVehicleList
                    Dim VehicleRecord As New VehicleRecord
                    VehicleRecord.Code = VehicleEntry.Code
                    VehicleRecord.CustomerName = VehicleEntry.OwnerCode
                    Dim intEntryCount As Integer = 0
                    ' ShortSpec holds heading/text pairs as character arrays. Only the MAKE and
                    ' MODEL headings are copied. For example, headings "Make", "Colour", "Model"
                    ' store the first and third texts, and the count reaches 2 on the third.
                    ' Headings are trimmed and upper-cased before comparing; values are kept as
                    ' they are.
                    For Each oShortSpec As MechanicStructures.ShortSpecType In VehicleEntry.ShortSpec
                        Dim strHeading As String = New String(oShortSpec.Heading).Trim.ToUpper
                        Dim strValue As String = New String(oShortSpec.Text)
                        If strHeading = "MAKE" Then
                            VehicleRecord.ShortSpec00Text = strValue
                            intEntryCount += 1
                        ElseIf strHeading = "MODEL" Then
                            VehicleRecord.ShortSpec01Text = strValue
                            intEntryCount += 1
                        End If

                        ' The scan stops once two matching headings have been seen. Two MAKE
                        ' headings also reach 2, so any MODEL heading after them is not read.
                        If intEntryCount = 2 Then
                            Exit For
                        End If

                    Next
                    lstVehicleList.Add(VehicleRecord)
                Next

                ' With more than one vehicle the user picks one from a table, and the first value
                ' of that result is looked up in cboCode. With exactly one vehicle its Code is
                ' used directly.
                If lstVehicleList.Count > 1 Then
                    Dim frmSelectPrompt As New frmTableSelect("Vehicle", "Mulitple records were found for your customer selection. Please select the vehicle you need.", lstVehicleList)
                    If frmSelectPrompt.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    cboCode.SelectedIndex = cboCode.Items.IndexOf(frmSelectPrompt.GetResult(0))
                Else
                    cboCode.SelectedIndex = cboCode.Items.IndexOf(lstVehicleList(0).Code)
                End If
            Else
                MessageBox.Show("No vehicles found that match " & strSearchName, "No match found", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Else

            ' In Access mode, the customer names and the vehicles come from the Vehicle table over
            ' one connection that is opened here.
            Dim dbAccessConnection As New OleDbConnection

            dbAccessConnection.ConnectionString = GetAccessConnectionString()

            If dbAccessConnection.ConnectionString = String.Empty Then
                ' The user has cancelled out of the database selection form, don't do anything
                Exit Sub
            End If

            dbAccessConnection.Open()

            Dim dbAccessCommand As OleDbCommand
            Dim dbAccessReader As OleDbDataReader

            ' GROUP BY returns each customer name once. Unlike the Mechanic branch, the list is
            ' not sorted in code before it is shown.
            dbAccessCommand = New OleDbCommand("SELECT CustomerName FROM Vehicle GROUP BY CustomerName", dbAccessConnection)
            dbAccessReader = dbAccessCommand.ExecuteReader()
            If dbAccessReader.HasRows Then

                While dbAccessReader.Read

                    lstOwnerList.Add(dbAccessReader.Item("CustomerName"))

                End While
            End If
            ' The vehicles are read through the same connection below.
            dbAccessReader.Close()

            ' The connection is closed on each cancel or empty-entry path before leaving, because
            ' it stays open across this dialog.
            With frmPromptCustomer
                .SetForDropdown(lstOwnerList)
                .SetForm("Enter Customer Name", "Enter the Customer name you want to find:")
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strSearchName = .GetText.Trim.ToUpper
                    If strSearchName = String.Empty Then
                        MessageBox.Show("Invalid Selection.", "Dialog Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        dbAccessConnection.Close()
                        Exit Sub
                    End If
                Else
                    dbAccessConnection.Close()
                    Exit Sub
                End If

            End With

            ' OleDb fills "?" placeholders by position, so the order of added parameters is what
            ' binds strSearchName; the "@CustomerName" name does not.
            dbAccessCommand = New OleDbCommand("SELECT Code, ShortSpec00Text, ShortSpec01Text, CustomerName FROM VEHICLE " & _
                                               "WHERE CustomerName = ?", dbAccessConnection)
            dbAccessCommand.Parameters.AddWithValue("@CustomerName", strSearchName)
            dbAccessReader = dbAccessCommand.ExecuteReader()
            If dbAccessReader.HasRows Then

                Dim lstVehicleList As New List(Of VehicleRecord)
                While dbAccessReader.Read
                    Dim VehicleRecord As New VehicleRecord
                    ' Each column goes through ToString, so the VehicleRecord fields are strings
                    ' whatever the column types are.
                    VehicleRecord.Code = dbAccessReader.Item("Code").ToString
                    VehicleRecord.CustomerName = dbAccessReader.Item("CustomerName").ToString
                    VehicleRecord.ShortSpec00Text = dbAccessReader.Item("ShortSpec00Text").ToString
                    VehicleRecord.ShortSpec01Text = dbAccessReader.Item("ShortSpec01Text").ToString
                    lstVehicleList.Add(VehicleRecord)
                End While
                ' Same selection rule as the Mechanic branch. Cancelling closes the reader and the
                ' connection before leaving.
                If lstVehicleList.Count > 1 Then
                    Dim frmSelectPrompt As New frmTableSelect("Vehicle", "Mulitple records were found for your customer selection. Please select the vehicle you need.", lstVehicleList)
                    If frmSelectPrompt.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        dbAccessReader.Close()
                        dbAccessConnection.Close()
                        Exit Sub
                    End If
                    cboCode.SelectedIndex = cboCode.Items.IndexOf(frmSelectPrompt.GetResult(0))
                Else
                    cboCode.SelectedIndex = cboCode.Items.IndexOf(lstVehicleList(0).Code)
                End If
            Else
                MessageBox.Show("No vehicles found that match " & strSearchName, "No match found", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            ' Reached after both a match and a no-match message, so the reader and the connection
            ' are closed on both paths.
            dbAccessReader.Close()
            dbAccessConnection.Close()

        End If

    End Sub

   
    ''' <summary>
    ''' A count label of "0" means nothing is selected. The confirmation defaults to No (Button2).
    ''' The dirty flag is set before the files are deleted and the panel is redrawn. The image pool
    ''' and Road Worthy handlers below follow the same pattern with their own label, flag and panel.
    ''' </summary>
    Private Sub btnCameraDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCameraDelete.Click

        If lblCameraSelectedPicCount.Text = "0" Then
            Exit Sub
        End If

        If MessageBox.Show("Please confirm that you want to delete the " & lblCameraSelectedPicCount.Text & _
                           " selected pictures from the camera.", _
                           "Delete pictures", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            boolCameraTabDirty = True
            DeleteSelectedPictures(pnlCameraImages)
            RedrawImages()

        End If

    End Sub

    Private Sub btnImagePoolDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImagePoolDelete.Click

        If lblPoolSelectedPicCount.Text = "0" Then
            Exit Sub
        End If

        If MessageBox.Show("Please confirm that you want to delete the " & lblPoolSelectedPicCount.Text & _
                           " selected pictures from the image pool.", _
                           "Delete pictures", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            boolPoolTabDirty = True
            DeleteSelectedPictures(pnlImagePool)
            RedrawImages()

        End If

    End Sub

    Private Sub btnRoadWorthyDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRoadWorthyDelete.Click

        If lblRWSelectedPicCount.Text = "0" Then
            Exit Sub
        End If

        ' Only the picture files and their controls go. Any database rows that refer to them are
        ' left in place, as the message tells the user.
        If MessageBox.Show("Please confirm that you want to delete the " & lblRWSelectedPicCount.Text & _
                           " selected pictures from the Road Worthy. This will not delete any database record entries in regard " & _
                            "to the deleted pictures. Only the pictures themselves will be removed from the computer.", _
                "Delete pictures", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            boolImageTabDirty = True
            DeleteSelectedPictures(pnlRWImages)
            RedrawImages()

        End If

    End Sub

    ''' <summary>
    ''' A picture counts as selected when its BackColor equals the configured SelectionColour. Each
    ''' selected control must be a PictureBox whose Tag holds its file path and which has a partner
    ''' label named by replacing "pic" with "lbl" (for example "pic12" becomes "lbl12"). If that
    ''' label is missing, Find returns an empty array and indexing it throws.
    ''' </summary>
    Public Sub DeleteSelectedPictures(ByVal inPanel As Panel)

        Dim pb As PictureBox
        Dim lstControlsToRemove As New List(Of Control)

        For Each control As Control In inPanel.Controls
            If control.BackColor = CType(cfgConfiguration.SelectionColour, Color) Then

                ' Delete file
                pb = control
                ' Removes the image file from disk before its controls are removed.
                File.Delete(pb.Tag.ToString)

                ' Delete associated label
                Dim strLabelName As String = Replace(pb.Name, "pic", "lbl", 1)
                inPanel.Controls.Find(strLabelName, False)(0).Dispose()

                ' Stage control to remove from panel's control collection
                lstControlsToRemove.Add(pb)

            End If
        Next

        ' Now remove the controls from the panel
        For Each control As Control In lstControlsToRemove
            ' Removal happens in a second loop because changing inPanel.Controls while the first
            ' For Each runs over it would break that enumeration.
            inPanel.Controls.Remove(control)
            control.Dispose()
        Next


    End Sub

    ''' <summary>
    ''' Shows the Id, length and type of every property item in the current picture's file, then the
    ''' record ID if that property is present. BitConverter.ToInt32 reads the first four bytes of
    ''' the value in the machine's byte order.
    ''' </summary>
    Private Sub AdvancedPropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedPropertiesToolStripMenuItem.Click

        Dim infoMessage As String = "Image properties (Id/Length/Type) :" & Environment.NewLine
        Dim strImageFile As String = currentPictureBox.Tag.ToString
        ' Bitmap.FromFile keeps the file open until the bitmap is disposed, so Dispose at the end
        ' releases it. That happens only after the message box is closed.
        Dim myImage As Bitmap = Bitmap.FromFile(strImageFile)

        For Each propItem As System.Drawing.Imaging.PropertyItem In myImage.PropertyItems
            infoMessage += propItem.Id.ToString + "/" _
                 + propItem.Len.ToString + "/" _
                 + propItem.Type.ToString + Environment.NewLine
        Next

        Dim bytesRecordID As Byte() = GetImagePropertyItemValue(OVERNET_PROPERTY_ID, myImage)

        If Not (bytesRecordID Is Nothing) Then
            infoMessage += Environment.NewLine + "Record ID = " + BitConverter.ToInt32(bytesRecordID, 0).ToString
        End If

        MessageBox.Show(infoMessage)
        myImage.Dispose()

    End Sub

    ''' <summary>
    ''' Both menu items rescan the image pool panel.
    ''' </summary>
    Private Sub RefreshPhotoPoolsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshPhotoPoolsToolStripMenuItem.Click, RefreshImagePoolToolStripMenuItem.Click

        FindImages(pnlImagePool)

    End Sub

    ''' <summary>
    ''' Returns the record ID stored in the image file, or -1 when the property is absent. Callers
    ''' can therefore treat -1 as "no record".
    ''' </summary>
    Public Function GetOverNetRecordIDFromFile(ByVal strFilename As String) As Integer

        Dim myImage As Bitmap = Bitmap.FromFile(strFilename)
        Dim bytesRecordID As Byte() = GetImagePropertyItemValue(OVERNET_PROPERTY_ID, myImage)

        myImage.Dispose()

        If bytesRecordID Is Nothing Then
            Return -1
        Else
            Return BitConverter.ToInt32(bytesRecordID, 0)
        End If

    End Function

    ''' <summary>
    ''' PropertyIdList and PropertyItems list the same properties in the same order, so the index of
    ''' a matching Id selects its item. The first match wins. Nothing is returned when the Id is not
    ''' present.
    ''' </summary>
    Public Function GetImagePropertyItemValue(ByVal intID As Integer, ByVal bmpImage As Bitmap) As Byte()
        For intLoop As Integer = 0 To bmpImage.PropertyIdList.Length - 1
            If bmpImage.PropertyIdList(intLoop) = intID Then
                Return bmpImage.PropertyItems(intLoop).Value
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Both menu items reload the vehicle codes from the current data source.
    ''' </summary>
    Private Sub RefreshMechanicDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshMechanicDataToolStripMenuItem.Click, RefreshMechanicDataToolStripMenuItem1.Click

        PopulateVehicleDropDown()

    End Sub

    ''' <summary>
    ''' First-run setup. The folder dialog repeats until the user cancels or picks a folder that
    ''' contains NUMBERS_MCH. Only a valid folder turns UseMechanic on and saves it; cancelling
    ''' leaves UseMechanic as it was. Authorisation and general configuration follow. FirstTime is
    ''' cleared only when the configuration dialog returns OK; otherwise the application exits.
    ''' </summary>
    Public Sub PerformFirstTimeActions()

        Dim boolStillLooking As Boolean = True

        fbdMechRW.Description = "Locate your Mechanic application folder and press OK. If you do not use Mechanic, Cancel without selecting a folder."
        fbdMechRW.ShowNewFolderButton = False

        While boolStillLooking

            If fbdMechRW.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                boolStillLooking = False
            Else
                If IO.File.Exists(IO.Path.Combine(fbdMechRW.SelectedPath, NUMBERS_MCH)) Then
                    cfgConfiguration.UseMechanic = True
                    cfgConfiguration.MechanicAppDirectory = fbdMechRW.SelectedPath
                    cfgConfiguration.Save()
                    boolStillLooking = False
                Else
                    MessageBox.Show("The folder selected does not contain valid Mechanic files. Please try again.", "Invalid Mechanic Folder", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End While

        CheckAuthorisation()

        MessageBox.Show("Please configure the application for general use.", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If DisplayConfigurationDialog() = Windows.Forms.DialogResult.OK Then
            cfgConfiguration.FirstTime = False
            cfgConfiguration.Save()
        Else
            MessageBox.Show("The configuration has failed to be set up. The application will exit.", "Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds cboCode from Mechanic or from the Access Vehicle table. The wait cursor is reset on
    ''' every exit path. In Mechanic mode the directory check runs before Clear, so a missing
    ''' directory leaves the existing list in place.
    ''' </summary>
    Public Sub PopulateVehicleDropDown()

        Me.Cursor = Cursors.WaitCursor
        Dim strTempCode As String

        If cfgConfiguration.UseMechanic Then

            ' Code for extracting data from Mechanic

            If Not Directory.Exists(cfgConfiguration.MechanicCompanyDirectory) Then
                MessageBox.Show("Possible network connection loss to Mechanic Company Directory. Data not refreshed.", "Mechanic Refresh", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            cboCode.Items.Clear()
            ' Centres the loading label on the camera tab. For example, an 800-pixel-wide tab and
            ' a 200-pixel label give x = 300. The division yields a Double that is implicitly
            ' converted to Integer.
            lblLoading.Location = New Point((tpgCamera.Width - lblLoading.Width) / 2, (tpgCamera.Height - lblLoading.Height) / 2)
            lblLoading.Visible = True
            ' DoEvents lets the label paint before the load, which blocks the UI thread.
            Application.DoEvents()
            Try
                dbMechanicBTR = New MechanicBTR(cfgConfiguration.MechanicCompanyDirectory)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                lblLoading.Visible = False
                MsgBox("Can't open the Road Worthy database.  Exception reports '" & ex.Message & "'", MsgBoxStyle.Critical, "Config Error")
                ' On failure the Image Pool tab is selected and cboCode is left empty after the
                ' Clear above.
                tabMechRW.SelectedIndex = 1
                Exit Sub
            End Try

            ' lstVehicles keeps all vehicles, including those filtered out of cboCode, and the
            ' customer search reads it from here.
            lstVehicles = dbMechanicBTR.GetVehiclesRegoCreatedNum
            For Each VehicleEntry As MechanicStructures.VehicleType_ShortSpec In lstVehicles
                strTempCode = VehicleEntry.Code.Trim.ToUpper
                ' Here the code is trimmed and upper-cased before the sale codes are filtered out,
                ' but the original untrimmed Code is what gets added to the list.
                If strTempCode <> "CASH SALE" And strTempCode <> "CUST SALE" And strTempCode <> "[]" Then
                    cboCode.Items.Add(VehicleEntry.Code)
                End If
            Next

            lblLoading.Visible = False

        Else

            ' Code for extracting data from Mechrw.mdb

            Dim dbAccessConnection As OleDbConnection
            Dim dbAccessCommand As OleDbCommand
            Dim dbAccessReader As OleDbDataReader

            ' The list is cleared before the connection string is requested, so cancelling that
            ' prompt leaves cboCode empty.
            cboCode.Items.Clear()

            dbAccessConnection = New OleDbConnection
            dbAccessConnection.ConnectionString = GetAccessConnectionString()

            If dbAccessConnection.ConnectionString = String.Empty Then
                ' The user has cancelled out of the database selection form, don't do anything
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Try
                dbAccessConnection.Open()
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox("Can't open the Road Worthy database.  Exception reports '" & ex.Message & "'", MsgBoxStyle.Critical, "Config Error")
                ' On a failed open the Image Pool tab is selected, as in the Mechanic branch.
                tabMechRW.SelectedIndex = 1
                Exit Sub
            End Try

            ' Populate Vehicle Code drop-down

            dbAccessCommand = New OleDbCommand("SELECT Code FROM VEHICLE ORDER By Code", dbAccessConnection)
            dbAccessReader = dbAccessCommand.ExecuteReader()

            While dbAccessReader.Read()
                cboCode.Items.Add(dbAccessReader.Item("Code"))
            End While

            dbAccessReader.Close()
            dbAccessConnection.Close()
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Saves the window bounds and location to user settings each time the form closes.
    ''' </summary>
    Private Sub frmMechRW_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        My.Settings.rectDeskTopBounds = Me.DesktopBounds
        My.Settings.pointDeskTopLocation = Me.Location
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Opens the PDF help file from the executable's folder through the shell, so the program
    ''' associated with PDF files displays it.
    ''' </summary>
    Private Sub MechRWHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MechRWHelpToolStripMenuItem.Click, _
                HelpToolStripMenuItem2.Click

        Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), _
                                      PDF_HELP_FILE_NAME))

    End Sub

    Private Sub DetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsToolStripMenuItem.Click

        Dim frmDetail As frmPictureDetails

        ' The details form is opened only when the current picture's Tag passes ValidImageFile.
        If Not ValidImageFile(currentPictureBox.Tag) Then
            Exit Sub
        End If

        frmDetail = New frmPictureDetails(cfgConfiguration, currentPictureBox.Tag)
        frmDetail.ShowDialog()

    End Sub

    Private Sub btnEditRWC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRWC.Click

        ' Requires an actual RWC number. An empty text or the RWC_ALL entry is rejected.
        If cboRoadWCNo.Text = String.Empty Or cboRoadWCNo.Text = RWC_ALL Then
            MessageBox.Show("You must select an RWC to edit.", "Edit RWC", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim frmDetail As New frmRWC(cfgConfiguration, cboRoadWCNo.Text)
            frmDetail.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Laid out field by field for the shell's folder-browse call, with every field declared as a
    ''' 32-bit integer. BrowseForFolder sets only hWndOwner and leaves the rest zero.
    ''' </summary>
    Private Structure BrowseInfo
        Public hWndOwner As Integer
        Public pIDLRoot As Integer
        Public pszDisplayName As Integer
        Public lpszTitle As Integer
        Public ulFlags As Integer
        Public lpfnCallback As Integer
        Public lParam As Integer
        Public iImage As Integer
    End Structure

    ''' <summary>
    ''' Returns the chosen folder path, or an empty string when the dialog is cancelled.
    ''' </summary>
    Public Function BrowseForFolder(ByRef HWND As Integer) As String
        Dim pos As Short
        Dim strPath As String = String.Empty
        Dim lngIDList As Integer
        Dim udtBI As BrowseInfo

        udtBI.hWndOwner = HWND

        'Call the browse for folder API.
        lngIDList = SHBrowseForFolder(udtBI)

        'Test for cancel button.
        If lngIDList = 0 Then
            Return String.Empty
        End If

        'Fill the string buffer. The largest possible path is
        '260 characters.
        strPath = New String(vbNullChar, MAX_PATH)

        'Get the path from the IDList.
        Call SHGetPathFromIDList(lngIDList, strPath)

        'Free the block of memory allocated to you by the system
        'since you've got your path.
        Call CoTaskMemFree(lngIDList)

        'Look for NULL and then show only the physical path portion
        'of the IDList.
        pos = InStr(strPath, vbNullChar)
        ' Keeps the text before the first null. For example, "C:\Data" followed by nulls gives pos
        ' 8 and Substring(0, 7).
        If pos Then strPath = strPath.Substring(0, pos - 1)

        'Return the physical path.
        Return strPath

    End Function

    ''' <summary>
    ''' Connects to objPortableDevice, reads its root folder and takes the first file object when
    ''' there is one, then disconnects. Connect must come before GetContents.
    ''' </summary>
    Private Sub GetWPDThumbNail(ByVal index As Integer, ByRef thumb As Bitmap, ByRef name As String)

        Dim objRoot As PortableDeviceFolder

        objPortableDevice.Connect()
        objRoot = objPortableDevice.GetContents
        If objRoot.Files.Count > 0 Then
            Dim objFile As PortableDeviceObject = objRoot.Files.Item(0)
        End If
        objPortableDevice.Disconnect()

    End Sub

    Private Sub MthComplianceReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MthComplianceReportToolStripMenuItem.Click


    End Sub

    ''' <summary>
    ''' Prints the selected RWC number at (20, 20) in the combo box's font. HasMorePages is never
    ''' set, so one page is printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        e.Graphics.DrawString(cboRoadWCNo.Text, cboRoadWCNo.Font, Brushes.Black, 20, 20)

    End Sub


    ''' <summary>
    ''' Needs a real RWC number and a connection string. It stops quietly if the database prompt is
    ''' cancelled, then hands both values to frmIntegrityCheck.
    ''' </summary>
    Private Sub btnIntegrityCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIntegrityCheck.Click

        If cboRoadWCNo.Text = String.Empty Or cboRoadWCNo.Text = RWC_ALL Then
            MessageBox.Show("You must select an RWC to perform an integrity check.", "Check RWC", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim frmCheck As New frmIntegrityCheck
            Dim strConnectionString As String

            strConnectionString = GetAccessConnectionString()
            If strConnectionString = String.Empty Then
                ' The user has cancelled out of the database selection form, don't do anything
                Exit Sub
            End If

            frmCheck.PerformRWCIntegrityCheck(cboRoadWCNo.Text, strConnectionString)
        End If

    End Sub


    ''' <summary>
    ''' Replaces each of the nine characters \ / &lt; &gt; ? | : " * with an underscore. For
    ''' example, "RWC 12/3: A" becomes "RWC 12_3_ A".
    ''' </summary>
    Private Function MakeFileNameValid(ByVal strFileName As String) As String

        Return strFileName.Replace("\", "_").Replace("/", "_").Replace("<", "_").Replace(">", "_").Replace("?", "_") _
                    .Replace("|", "_").Replace(":", "_").Replace("""", "_").Replace("*", "_")

    End Function


End Class
