' Moves selected pictures between the camera, image pool and roadworthy-certificate panels,
' relocating each file on disk and keeping its picture record in the Access database in step, and
' looks up vehicles and certificates to fill the form's fields and combo boxes. A picture counts
' as selected when its BackColor equals the configured selection colour; Transfer, CountSelection
' and SelectAll all read or set that colour. Each tab has a dirty flag that is set when its
' panel's contents or size change, and RedrawImages clears it after laying out only the visible
' tab's panel. FindVehicle refills cboRoadWCNo, whose selection change runs FindRWC, which loads
' the images or offers to create the certificate. With the mechanic setting on, the vehicle key
' used for image folders and RWC rows is the mechanic created number, not the typed code.
Imports System.Data.OleDb
Partial Class frmMechRW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each selected picture box and its label are handled in turn: the controls move panels, the
    ''' file moves or copies to a free name at the destination, the picture record is created or
    ''' updated, and Tag and the label text are then changed to the new path. Counts and layout are
    ''' refreshed once, after the whole loop.
    ''' </summary>
    Private Sub Transfer(ByVal pnlFrom As Panel, ByVal pnlTo As Panel)
        'transfers objects from pnlFrom to pnlTo with selection
        'if BackColor = cfgConfiguration.SelectionColour
        Dim intImageRWEntry As Integer
        Dim strFileName As String
        Dim strTargetFile As String

        ' The roadworthy folder and file name are built from both combo boxes, so a real
        ' certificate must be chosen first; the all-certificates entry does not count as one.
        If pnlTo Is pnlRWImages Then
            'check whether we are moving pictures to RW without a certificate
            If cboCode.Text = "" Or cboRoadWCNo.Text = "" Or cboRoadWCNo.Text = RWC_ALL Then
                MessageBox.Show("A certificate has not been selected to transfer these images to", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        Dim pic, lbl As Control
        Dim I As Integer = 0
        Dim strRegistrationCode As String

        ' This key names the vehicle's folder under ImageDirectory: the typed code, or the
        ' mechanic created number in mechanic mode.
        strRegistrationCode = cboCode.Text
        If cfgConfiguration.UseMechanic Then
            strRegistrationCode = strCurrentMechanicCreatedNumber
        End If

        ' The loop runs backwards because each selected control is removed from pnlFrom, and that
        ' shifts the indexes of the controls after it.
        For I = pnlFrom.Controls.Count - 1 To 0 Step -1

            pic = pnlFrom.Controls(I)


            If TypeOf pic Is PictureBox And pic.BackColor = cfgConfiguration.SelectionColour Then
                pnlFrom.Controls.Remove(pic)
                pnlTo.Controls.Add(pic)
                pic.BackColor = Color.Transparent
                'remove and append the label as well
                Dim lbl_name As String = Replace(pic.Name, "pic", "lbl")
                ' Each picture must have a label whose name is the picture's name with "pic"
                ' replaced by "lbl"; if none is found, indexing the empty result throws.
                lbl = pnlFrom.Controls.Find(lbl_name, False)(0)
                pnlFrom.Controls.Remove(lbl)
                pnlTo.Controls.Add(lbl)

                ' Example: with code ABC123, certificate R7 and Tag C:\cam\IMG1.JPG, the
                ' roadworthy target is ImageDirectory\ABC123\R7\ plus
                ' MakeFileNameValid("ABC123_R7.JPG"). In mechanic mode with created number 42, the
                ' folder becomes ImageDirectory\42\R7. A pool target keeps the original file name
                ' inside the pool directory.
                If pnlTo Is pnlImagePool Then
                    'need to add back to the pool
                    strTargetFile = System.IO.Path.Combine(cfgConfiguration.ImagePoolDirectory, MakeFileNameValid(System.IO.Path.GetFileName(pic.Tag)))
                Else
                    'going to RWC - get the new location of the picture
                    strTargetFile = cfgConfiguration.ImageDirectory & "\" & strRegistrationCode & "\" & cboRoadWCNo.Text & "\" & MakeFileNameValid(cboCode.Text & "_" & cboRoadWCNo.Text & System.IO.Path.GetExtension(pic.Tag))
                End If

                'replace the destination file
                strFileName = strTargetFile
                Dim strTargetPath As String = System.IO.Path.GetDirectoryName(strFileName)
                ' The certificate folder is created the first time a picture goes to it.
                If Not System.IO.Directory.Exists(strTargetPath) Then
                    System.IO.Directory.CreateDirectory(strTargetPath)
                End If

                Dim intFileCounter As Integer = 0

                ' Name clashes get a counter suffix built from the first target name, not from the
                ' last attempt: if ABC123_R7.JPG exists, it tries ABC123_R7_0.JPG, then
                ' ABC123_R7_1.JPG, and so on.
                While System.IO.File.Exists(strFileName) = True
                    strFileName = System.IO.Path.Combine( _
                        strTargetPath, _
                        System.IO.Path.GetFileNameWithoutExtension(strTargetFile) & _
                            "_" & intFileCounter.ToString & _
                            System.IO.Path.GetExtension(strTargetFile))

                    intFileCounter += 1
                End While

                ''update records
                ''open database connection
                Dim strConnection As String

                ' The connection string is checked once per picture. When it is empty, the
                ' transfer ends here: this picture's controls are already in pnlTo, its file has
                ' not moved, and RedrawImages is not reached.
                strConnection = GetAccessConnectionString()

                If strConnection = String.Empty Then
                    Exit Sub
                End If


                Dim objImage As New clsPictureRecord(strConnection)
                Dim intMechanicCreatedNumber As Integer = 0

                ' The entry is reset for each picture. It stays 0 on the camera-to-pool path
                ' because no record is created there, so no audit record is written for that path.
                intImageRWEntry = 0
                Dim strImageMessageAppend As String = String.Empty

                ' In mechanic mode the created number must parse as an integer. It is stored on
                ' new records and prefixes the stamped text, e.g. "M42/ABC123/R7".
                If cfgConfiguration.UseMechanic Then
                    intMechanicCreatedNumber = Integer.Parse(strCurrentMechanicCreatedNumber)
                    strImageMessageAppend = "M" & strCurrentMechanicCreatedNumber & "/"
                End If

                If pnlFrom Is pnlCameraImages Then

                    Dim strActionName As String = String.Empty

                    ' The configuration decides whether the camera keeps its copy, and the chosen
                    ' action's name goes into the audit text.
                    If cfgConfiguration.RemoveFromCamera Then
                        FileIO.FileSystem.MoveFile(pic.Tag, strFileName)
                        strActionName = "Move"
                    Else
                        FileIO.FileSystem.CopyFile(pic.Tag, strFileName)
                        strActionName = "Copy"
                    End If

                    ' Only pictures that go to a certificate get a record and stamped text here.
                    ' Pictures sent from the camera to the pool get neither until they later move
                    ' to a certificate.
                    If pnlTo Is pnlRWImages Then
                        intImageRWEntry = objImage.Create(cboCode.Text, cboRoadWCNo.Text, strFileName, intMechanicCreatedNumber)
                        AddTextToPhoto(strFileName, strImageMessageAppend & cboCode.Text & "/" & cboRoadWCNo.Text, intImageRWEntry)
                    End If

                    objImage.UpdateFileName(intImageRWEntry, strFileName)
                    If intImageRWEntry > 0 Then
                        objImage.CreateAuditRecord(intImageRWEntry, strActionName & " picture from " + pic.Tag + " to " + strFileName)
                    End If

                    If pnlTo Is pnlRWImages Then
                        ' The thumbnail is reloaded from the new path. Pictures sent to the pool
                        ' keep their current thumbnail.
                        LoadPictureBoxWithTagThumbnail(CType(pic, PictureBox), strFileName)
                        boolImageTabDirty = True
                    Else
                        'Transferring to pool from camera
                        boolPoolTabDirty = True
                    End If
                    boolCameraTabDirty = True

                Else
                    'Moving from POOL to RWC or POOL to nowhere or RWC to POOL.
                    If pnlFrom Is pnlImagePool Then
                        ' A negative id means the pool file has no record yet, so a new one is
                        ' made with the old path and gets its new path after the move.
                        intImageRWEntry = GetOverNetRecordIDFromFile(pic.Tag)
                        If intImageRWEntry < 0 Then
                            intImageRWEntry = objImage.Create(cboCode.Text, cboRoadWCNo.Text, pic.Tag, intMechanicCreatedNumber)
                        Else
                            'check whether we need to update the record with a regi and rwc code
                            Dim objRecord As clsPictureRecord.PictureStructure
                            ' An existing record is updated only when its registration,
                            ' certificate or mechanic number differs from the current selection;
                            ' this saves a write when nothing changed.
                            objRecord = objImage.LocatePictureRecord(intImageRWEntry, pic.Tag)
                            If objRecord.strRegoCode <> cboCode.Text Or objRecord.strRWCCode <> cboRoadWCNo.Text Or objRecord.intMechanicVCN.ToString <> strCurrentMechanicCreatedNumber Then
                                objImage.UpdateRegoAndRWC(intImageRWEntry, cboCode.Text, cboRoadWCNo.Text, strCurrentMechanicCreatedNumber)
                            End If
                        End If
                        ' The record is settled before the file moves, and the audit text uses
                        ' pic.Tag, which still holds the old path until the end of the loop body.
                        FileIO.FileSystem.MoveFile(pic.Tag, strFileName)
                        objImage.CreateAuditRecord(intImageRWEntry, "Move picture from " + pic.Tag + " to " + strFileName)
                        AddTextToPhoto(strFileName, strImageMessageAppend & cboCode.Text & "/" & cboRoadWCNo.Text, intImageRWEntry)
                        objImage.UpdateFileName(intImageRWEntry, strFileName)
                        LoadPictureBoxWithTagThumbnail(CType(pic, PictureBox), strFileName)
                        boolImageTabDirty = True
                        boolPoolTabDirty = True
                    Else
                        'moving from rwc to image pool
                        If pnlFrom Is pnlRWImages Then
                            intImageRWEntry = GetOverNetRecordIDFromFile(pic.Tag)
                            If intImageRWEntry < 0 Then
                                MessageBox.Show("Error locating picture entry in datatbase. Photo was not moved.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ' The picture and its label go back beside the file. Exit Sub ends
                                ' the whole transfer. Selected pictures not yet reached stay where
                                ' they are, and RedrawImages is not called.
                                pnlTo.Controls.Remove(pic)
                                pnlFrom.Controls.Add(pic)
                                pnlTo.Controls.Remove(lbl)
                                pnlFrom.Controls.Add(lbl)
                                Exit Sub
                            Else

                                ' A certificate picture going back to the pool keeps its record,
                                ' but the registration and certificate are blanked and the
                                ' mechanic number is set to 0, detaching it from the vehicle.
                                FileIO.FileSystem.MoveFile(pic.Tag, strFileName)
                                objImage.CreateAuditRecord(intImageRWEntry, "Move picture from " + pic.Tag + " to " + strFileName)
                                objImage.UpdateFileName(intImageRWEntry, strFileName)
                                objImage.UpdateRegoAndRWC(intImageRWEntry, String.Empty, String.Empty, 0)

                                boolImageTabDirty = True
                                boolPoolTabDirty = True
                            End If

                        End If

                    End If
                End If

                ' Tag now holds the new path, so later transfers and record lookups find the file
                ' at its new location.
                pic.Tag = strFileName
                lbl.Text = System.IO.Path.GetFileName(strFileName)
            End If
        Next
        RedrawImages()
    End Sub

    Private Sub cboCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCode.KeyPress
        ' Each typed character is turned into upper case before the combo box receives it, so
        ' registration codes are entered in capitals.
        e.KeyChar = ChrW(Asc(UCase(e.KeyChar)))
    End Sub

    Private Sub cboCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCode.KeyUp
        ' Enter runs the lookup for a typed code; choosing an entry from the list runs it through
        ' SelectedIndexChanged below.
        If e.KeyCode = Keys.Enter Then
            FindVehicle()
        End If
    End Sub
    Private Sub cboCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCode.SelectedIndexChanged
        FindVehicle()
    End Sub

    ''' <summary>
    ''' Fills the make, model and customer fields for cboCode and rebuilds the certificate list. The
    ''' vehicle comes from the in-memory mechanic list or from the VEHICLE table, depending on
    ''' configuration. An empty code is rejected before any database work.
    ''' </summary>
    Public Sub FindVehicle()
        If cboCode.Text = String.Empty Then
            MessageBox.Show("A Vehicle Registration Code must be entered.", "Registration error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        ''open database connection
        Dim CN As OleDbConnection
        CN = New OleDb.OleDbConnection
        CN.ConnectionString = GetAccessConnectionString()
        If CN.ConnectionString = String.Empty Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        CN.Open()

        ' The certificate list always starts with the all-certificates entry at index 0, even when
        ' no vehicle is found.
        cboRoadWCNo.Items.Clear()
        cboRoadWCNo.Text = String.Empty
        cboRoadWCNo.Items.Add(RWC_ALL)

        Dim boolFoundVehicle As Boolean = False

        If cfgConfiguration.UseMechanic Then
            Dim FirstItem As MechanicStructures.VehicleType_ShortSpec
            ' A code not in the list gives the type's default: no Code and created number 0.
            FirstItem = FindVehicleInMechanicList(cboCode.Text)
            txtCustomer.Text = FirstItem.OwnerCode
            ' When the code is not found, this sets the created number to "0", and later
            ' certificate lookups use that key.
            strCurrentMechanicCreatedNumber = CStr(FirstItem.CreatedNumber)

            If FirstItem.Code Is Nothing Then
                MessageBox.Show("No vehicles found that match " & cboCode.Text, "No match found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim intMakeModel As Integer = 0
                ' Headings are trimmed and compared in upper case; the scan stops after two
                ' matches so the remaining spec entries are skipped.
                For Each itmSpec As MechanicStructures.ShortSpecType In FirstItem.ShortSpec
                    Dim strHeading As String = New String(itmSpec.Heading).Trim.ToUpper
                    Dim strText As String = New String(itmSpec.Text)
                    If strHeading = "MAKE" Then
                        txtMake.Text = strText
                        intMakeModel += 1
                    ElseIf strHeading = "MODEL" Then
                        txtModel.Text = strText
                        intMakeModel += 1
                    End If
                    If intMakeModel = 2 Then
                        Exit For
                    End If
                Next
                boolFoundVehicle = True
            End If
        Else
            'execute a query
            Dim objCommand As New OleDbCommand( _
                "SELECT ShortSpec00Text, ShortSpec01Text, CustomerName FROM VEHICLE WHERE Code = '" & cboCode.Text.Replace("'", "''") & "'", CN)

            ' Only the first matching row is read. The code goes into the SQL text with single
            ' quotes doubled, so a code such as O'NEIL stays inside the literal.
            Dim objReader As OleDbDataReader = objCommand.ExecuteReader

            'get the matching sp (should be only one)
            objReader.Read()

            If objReader.HasRows Then
                txtMake.Text = objReader.Item("ShortSpec00Text").ToString
                txtModel.Text = objReader.Item("ShortSpec01Text").ToString
                txtCustomer.Text = objReader.Item("CustomerName").ToString

                boolFoundVehicle = True
            Else
                MessageBox.Show("No vehicles found that match " & cboCode.Text, "No match found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            objReader.Close()
        End If

        If boolFoundVehicle = True Then
            ' Certificates are keyed by the same vehicle key that Transfer uses for folders.
            Dim strCode As String = cboCode.Text
            If cfgConfiguration.UseMechanic Then
                strCode = strCurrentMechanicCreatedNumber
            End If

            ''check if RWC is already defined
            Dim objCommand2 As New OleDbCommand( _
                "SELECT RWCNo FROM RWC WHERE VehicleCode = '" & strCode.Replace("'", "''") & "'", CN)
            Dim objReader2 As OleDbDataReader = objCommand2.ExecuteReader

            If objReader2.HasRows Then

                While objReader2.Read
                    cboRoadWCNo.Items.Add(objReader2.Item("RWCNo"))
                End While
            End If
            objReader2.Close()
        End If
        ' Selecting index 0, the all-certificates entry, changes the index from -1. Its change
        ' event then runs FindRWC, and the RWC_ALL test there leads to FindImages.
        cboRoadWCNo.SelectedIndex = 0

        CN.Close()

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Looks a vehicle up by its created number, which must be a numeric string for Integer.Parse;
    ''' the wait cursor is shown during the search.
    ''' </summary>
    Private Function FindMechanicVehicleDataByCreateNum(ByVal strCreateNum As String) As MechanicStructures.VehicleType_ShortSpec
        Me.Cursor = Cursors.WaitCursor

        Dim objVehicleLookupResults As MechanicStructures.VehicleType_ShortSpec

        'just need to lookup this vehicle by createdNumber
        objVehicleLookupResults = FindVehicleInMechanicListByID(Integer.Parse(strCreateNum))

        Me.Cursor = Cursors.Default

        Return objVehicleLookupResults
    End Function
    ''' <summary>
    ''' Find Mechanic Vehicle by Code from around the list
    ''' </summary>
    ''' <param name="strCode">Code to search for</param>
    ''' <returns>A structure that matches the code</returns>
    ''' <remarks></remarks>
    Public Function FindVehicleInMechanicList(ByVal strCode As String) As MechanicStructures.VehicleType_ShortSpec
        ' Returns the first vehicle whose Code equals strCode. If nothing matches, the loop ends
        ' and the function returns the structure's default value.
        For Each itmVehicle As MechanicStructures.VehicleType_ShortSpec In lstVehicles
            If itmVehicle.Code = strCode Then
                Return itmVehicle
            End If
        Next
    End Function
    ''' <summary>
    ''' Find Mechanic Vehicle by Created Vehicle ID from round the list
    ''' </summary>
    ''' <param name="intCreateNum">ID to locate</param>
    ''' <returns>An object that matches the ID</returns>
    ''' <remarks>This is ONLY for internal references</remarks>
    Public Function FindVehicleInMechanicListByID(ByVal intCreateNum As Integer) As MechanicStructures.VehicleType_ShortSpec
        ' Matching is by CreatedNumber; the first match is returned, and the default structure is
        ' returned when none matches.
        For Each itmVehicle As MechanicStructures.VehicleType_ShortSpec In lstVehicles
            If itmVehicle.CreatedNumber = intCreateNum Then
                Return itmVehicle
            End If
        Next
    End Function

    Private Sub cboRoadWCNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboRoadWCNo.KeyUp

        If e.KeyCode = Keys.Enter Then
            If cboCode.Text = "" Then
                MsgBox("A vehicle has not been selected", MsgBoxStyle.Critical, "User Error")
            Else
                FindRWC()
            End If
            ' Marking the key handled and suppressing it keeps Enter from going on to the combo
            ' box after the lookup.
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub cboRoadWCNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoadWCNo.SelectedIndexChanged
        FindRWC()
    End Sub

    ''' <summary>
    ''' Loads the images for the chosen certificate. If the certificate belongs to another vehicle,
    ''' RWCExistsReAssign handles it instead. If the certificate is unknown, the user is asked
    ''' whether to insert it for the current vehicle key.
    ''' </summary>
    Public Sub FindRWC()

        Me.Cursor = Cursors.WaitCursor
        Dim strCurrentVehicle As String = cboCode.Text

        If cfgConfiguration.UseMechanic Then
            strCurrentVehicle = strCurrentMechanicCreatedNumber
        End If

        Dim CN As OleDbConnection
        CN = New OleDb.OleDbConnection
        CN.ConnectionString = GetAccessConnectionString()
        If CN.ConnectionString = String.Empty Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        CN.Open()


        'execute a query
        Dim objCommand As New OleDbCommand( _
            "SELECT RWCNo, VehicleCode FROM RWC WHERE RWCNo = ?", CN)
        ' OleDb binds "?" placeholders by position, so the parameter name here only labels the
        ' value.
        objCommand.Parameters.AddWithValue("@RWCNo", cboRoadWCNo.Text)

        Dim objReader As OleDbDataReader = objCommand.ExecuteReader

        ' The roadworthy count and caption are reset before any images load; RedrawImages later
        ' writes the real count.
        intRWImages = 0
        tpgRoadWorthy.Text = "Road Worthy (0)"

        If objReader.HasRows = True Then
            objReader.Read()

            ' A certificate number is tied to one vehicle. If it is held by another, control goes
            ' to the reassign step with the stored owner, and no images load.
            If objReader.Item("VehicleCode") <> strCurrentVehicle Then
                RWCExistsReAssign(Me.cboRoadWCNo.Text, objReader.Item("VehicleCode"))
                objReader.Close()
                CN.Close()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' HasRows stays true after Read, so this branch covers both a certificate found for this
        ' vehicle and the all-certificates entry.
        If objReader.HasRows Or cboRoadWCNo.Text = RWC_ALL Then
            'found the specific rwc - we are OK to proceed with finding the images
            FindImages(pnlRWImages)
        Else
            'ask if we can create a new RWC
            If MsgBox("Do you want to create certificate " & cboRoadWCNo.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Create certificate") = MsgBoxResult.Yes Then
                ' The creation time is written into the SQL text in the "yyyy-MM-dd HH:mm" format,
                ' while the number and vehicle key are passed as positional parameters in that
                ' order. Images are not loaded after the insert.
                Dim strSQL As String = "INSERT INTO RWC (RWCNo, VehicleCode, Created) VALUES (?, ?, '" & Format(Now, "yyyy-MM-dd HH:mm") & "')"
                objCommand = New OleDbCommand(strSQL, CN)
                objCommand.Parameters.AddWithValue("@RWCNo", cboRoadWCNo.Text)
                objCommand.Parameters.AddWithValue("@VehicleCode", strCurrentVehicle)
                objCommand.ExecuteNonQuery()
            End If
        End If
        objReader.Close()
        CN.Close()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnCameraToRoadWorthy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCameraToRoadWorthy.Click
        ' These flags are set before Transfer so both tabs involved are laid out again, even on
        ' paths where Transfer sets no flags itself.
        boolCameraTabDirty = True
        boolImageTabDirty = True
        Transfer(pnlCameraImages, pnlRWImages)
    End Sub
    Private Sub btnPoolToRoadWorthy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPoolToRoadWorthy.Click
        boolPoolTabDirty = True
        boolImageTabDirty = True
        Transfer(pnlImagePool, pnlRWImages)
    End Sub

    Private Sub btnRWToImagePool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRWToImagePool.Click
        boolImageTabDirty = True
        boolPoolTabDirty = True
        Transfer(pnlRWImages, pnlImagePool)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, ExitToolStripMenuItem1.Click
        Close()
    End Sub

    Public Function DisplayConfigurationDialog() As System.Windows.Forms.DialogResult
        Dim dlgConfiguration As New frmConfiguration

        If dlgConfiguration.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A new Configuration is built after OK so the saved settings take effect at once.
            ' Mechanic mode hides the registration edit and create buttons, and only the visible
            ' tab's panel is laid out again.
            cfgConfiguration = New Configuration

            btnEditRego.Visible = Not cfgConfiguration.UseMechanic
            btnNewRego.Visible = Not cfgConfiguration.UseMechanic

            If tabMechRW.SelectedTab Is tpgCamera Then
                ResizePanel(pnlCameraImages)
            ElseIf tabMechRW.SelectedTab Is tpgImagePool Then
                ResizePanel(pnlImagePool)
            Else
                ResizePanel(pnlRWImages)
            End If
            Return Windows.Forms.DialogResult.OK
        Else
            Return Windows.Forms.DialogResult.Cancel
        End If

    End Function

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click, OptionsToolStripMenuItem1.Click
        DisplayConfigurationDialog()

    End Sub

    Private Sub frmMechRW_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A resize changes the layout of every panel, so all three tabs are marked dirty. Only the
        ' visible tab is laid out now; the others are laid out when they are shown.
        boolImageTabDirty = True
        boolCameraTabDirty = True
        boolPoolTabDirty = True
        RedrawImages()
    End Sub

    Private Sub tabMechRW_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMechRW.SelectedIndexChanged
        ' On a tab switch, any panel marked dirty while it was hidden is laid out now.
        RedrawImages()
    End Sub

    ''' <summary>
    ''' Counts and captions for all three tabs are always refreshed. Only the visible tab's panel is
    ''' laid out, and only if it is dirty; its flag is then cleared, while the hidden tabs keep
    ''' theirs.
    ''' </summary>
    Public Sub RedrawImages()
        lblPoolTotalPicCount.Text = CountTotal(pnlImagePool)
        lblPoolSelectedPicCount.Text = CountSelection(pnlImagePool)
        tpgImagePool.Text = "Image Pool (" & lblPoolTotalPicCount.Text & ")"

        lblCameraPicCount.Text = CountTotal(pnlCameraImages)
        lblCameraSelectedPicCount.Text = CountSelection(pnlCameraImages)
        tpgCamera.Text = "Camera (" & lblCameraPicCount.Text & ")"

        lblRWPicCount.Text = CountTotal(pnlRWImages)
        lblRWSelectedPicCount.Text = CountSelection(pnlRWImages)
        tpgRoadWorthy.Text = "Road Worthy (" & lblRWPicCount.Text & ")"

        If tabMechRW.SelectedTab Is tpgImagePool Then
            If boolPoolTabDirty Then
                ResizePanel(pnlImagePool)

            End If
            boolPoolTabDirty = False
        ElseIf tabMechRW.SelectedTab Is tpgCamera Then
            If boolCameraTabDirty Then
                ResizePanel(pnlCameraImages)
            End If
            boolCameraTabDirty = False
        ElseIf tabMechRW.SelectedTab Is tpgRoadWorthy Then
            If boolImageTabDirty Then
                ResizePanel(pnlRWImages)
            End If
            boolImageTabDirty = False
        End If
    End Sub

    Private Sub chkPoolSelectedAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPoolSelectedAll.CheckedChanged
        ' The selected count is refreshed at once because SelectAll changes only colours and does
        ' not call RedrawImages.
        SelectAll(pnlImagePool, chkPoolSelectedAll.Checked)
        lblPoolSelectedPicCount.Text = CountSelection(pnlImagePool)
    End Sub

    Private Sub chkRWSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRWSelectAll.CheckedChanged
        SelectAll(pnlRWImages, chkRWSelectAll.Checked)
        lblRWSelectedPicCount.Text = CountSelection(pnlRWImages).ToString
    End Sub

    Private Sub chkCameraSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCameraSelectAll.CheckedChanged
        SelectAll(pnlCameraImages, chkCameraSelectAll.Checked)
        lblCameraSelectedPicCount.Text = CountSelection(pnlCameraImages).ToString
    End Sub
    ''' <summary>
    ''' Every control with the selection colour is counted, not only picture boxes, so a label with
    ''' that colour would also be counted.
    ''' </summary>
    Public Function CountSelection(ByVal inPanel As Panel) As Integer
        'counts the number of selected images that are 'selected' on a panel. meaning the BackColor is cfgConfiguration.SelectionColour
        Dim intCounter As Integer = 0
        Dim ctlControl As Control
        For Each ctlControl In inPanel.Controls
            If ctlControl.BackColor = cfgConfiguration.SelectionColour Then
                intCounter += 1
            End If
        Next
        Return intCounter
    End Function

    ''' <summary>
    ''' Only picture boxes are counted, so the label that goes with each picture does not double the
    ''' total.
    ''' </summary>
    Public Function CountTotal(ByVal inPanel As Panel) As Integer
        'counts the number of images that exist on the panel
        Dim intCounter As Integer = 0
        Dim ctlControl As Control
        For Each ctlControl In inPanel.Controls
            If TypeOf ctlControl Is PictureBox Then
                intCounter += 1
            End If
        Next
        Return intCounter
    End Function

    ''' <summary>
    ''' Selection is set or cleared by colour on picture boxes only; labels keep their colour.
    ''' </summary>
    Public Sub SelectAll(ByVal inPanel As Panel, ByVal inChecked As Boolean)
        Dim ctlControl As Control
        For Each ctlControl In inPanel.Controls
            If TypeOf ctlControl Is PictureBox Then
                If inChecked = True Then
                    ctlControl.BackColor = cfgConfiguration.SelectionColour
                Else
                    ctlControl.BackColor = Color.Transparent
                End If
            End If
        Next
    End Sub

    Private Sub btnEditRego_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditRego.Click
        ' Editing needs a registration to load into the dialog.
        If cboCode.Text = String.Empty Then
            MessageBox.Show("You must select a Registration to be able to Edit it", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim RegoDialog = New frmRego
        RegoDialog.EditMode = True
        RegoDialog.Registration = cboCode.Text
        RegoDialog.Configuration = cfgConfiguration

        If RegoDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.txtCustomer.Text = RegoDialog.Customer
            txtMake.Text = RegoDialog.Make
            txtModel.Text = RegoDialog.Model
            ' After OK the registration is added to the list if missing and then selected. When
            ' the index changes, SelectedIndexChanged runs FindVehicle for it.
            Dim intIndex As Integer = Me.cboCode.Items.IndexOf(RegoDialog.Registration)
            If intIndex = -1 Then
                intIndex = Me.cboCode.Items.Add(RegoDialog.Registration)
            End If
            Me.cboCode.SelectedIndex = intIndex
        End If

    End Sub

    Private Sub btnNewRego_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewRego.Click
        Dim RegoDialog = New frmRego
        RegoDialog.EditMode = False
        RegoDialog.Registration = String.Empty
        RegoDialog.Configuration = cfgConfiguration

        ' The registration is then set again from the current code, so the new-registration dialog
        ' opens with whatever is typed in cboCode, which may be empty.
        RegoDialog.Registration = cboCode.Text
        If RegoDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            Me.txtCustomer.Text = RegoDialog.Customer
            txtMake.Text = RegoDialog.Make
            txtModel.Text = RegoDialog.Model
            Dim intIndex As Integer = Me.cboCode.Items.IndexOf(RegoDialog.Registration)

            ' A new registration is added to the list once; selecting it runs FindVehicle when the
            ' index changes.
            If intIndex = -1 Then
                intIndex = Me.cboCode.Items.Add(RegoDialog.Registration)
            End If
            Me.cboCode.SelectedIndex = intIndex

        End If
    End Sub

End Class
