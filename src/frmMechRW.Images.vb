Imports System.IO

Partial Friend Class frmMechRW
    Inherits System.Windows.Forms.Form

    Private Sub frmMechRW_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' DoEvents lets the wait cursor appear before the start-up checks and image loading run.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        'First time setup actions
        If CBool(cfgConfiguration.FirstTime) Then
            PerformFirstTimeActions()

            'Set last runtime here. After they accept authorisation, this will prevent 
            'them from reinstalling the application to gain access to the trial period
            'again.
            If Authorisation.GetLastRun = Nothing Then
                Authorisation.SetLastRun()
            End If
        Else
            ' A missing last-run date after first-time setup, or one later than today, is treated
            ' as the clock having been set back.
            If Authorisation.GetLastRun = Nothing Or Authorisation.GetLastRun > Date.Today Then
                MessageBox.Show("The application has detected that either the computer date has been set back, or an attempt to bypass authorisation has been made. Please check the date on your computer.", "Date/Time Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Application.Exit()
            End If
            'Not first time. Subsequent check.
            CheckAuthorisation()

        End If

        If Not cfgConfiguration.FirstTime Then

            'Set the active tab
            Me.tabMechRW.SelectedIndex = 1

            'Display the last camera location
            Me.txtCamera.Text = My.Settings.strCamera

            'Hide New Rego and Edit Rego options. Assuming Mechanic number is supplied
            Me.btnEditRego.Visible = Not (cfgConfiguration.UseMechanic)
            Me.btnNewRego.Visible = Not (cfgConfiguration.UseMechanic)

            PopulateVehicleDropDown()
            FindImages(Me.pnlImagePool)

            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Abort callback for GetThumbnailImage. Returning False means thumbnail creation is never
    ''' cancelled.
    ''' </summary>
    Public Function ThumbnailCallback() As Boolean
        Return False
    End Function

    Private Sub btnCameraRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCameraRefresh.Click
        FindImages(Me.pnlCameraImages)
    End Sub

    Public Sub FindImages(ByVal pnlFind As Panel)

        Dim boolDoFind As Boolean = False
        Dim i, intCurrentDirectory, intDirectoryCount, intMaxColumns, intCol, intRow As Integer
        Dim strRWNumber As String
        Dim strCriteria(1) As String
        Dim strFilename As String

        Dim ctlControl As Control
        For intControl As Integer = pnlFind.Controls.Count - 1 To 0 Step -1 'Count down because if you delete an item all the following items slide up by one
            ctlControl = pnlFind.Controls.Item(intControl)
            ctlControl.Dispose()
        Next

        'Calculate the number of columns
        intMaxColumns = pnlFind.Width \ (cfgConfiguration.ImageSize + 30)
        ' Example: a 500 pixel wide panel with ImageSize 100 gives 500 \ 130 = 3 columns. A panel
        ' narrower than one cell would give 0, which would make the row and column division below
        ' fail.
        If intMaxColumns = 0 Then intMaxColumns = 1

        intDirectoryCount = 1

        ' Dispatch is by control Name, so renaming a panel in the designer stops it being
        ' searched.
        Select Case pnlFind.Name
            Case "pnlCameraImages"
                If Me.txtCamera.Text = String.Empty Then
                    Exit Sub
                End If
                boolDoFind = True
                strCriteria(0) = Me.txtCamera.Text
                If Not Directory.Exists(Me.txtCamera.Text) Then
                    MessageBox.Show("The current camera location is not valid. " & Environment.NewLine & Environment.NewLine & "This could be because: " & Environment.NewLine & "1. The location is on the network but cannot be connected to" & Environment.NewLine & "2. The USB storage device is not plugged in" & Environment.NewLine & "3. It is a Windows Portable Devices (WPD's) which are currently not supported by RWPM. " & Environment.NewLine & Environment.NewLine & "See 'Unable to select camera image location' under the 'Camera Panel' section in the manual for information on how to utilise WPD's for RWPM.", "Camera location error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Case "pnlImagePool"
                boolDoFind = True
                If cfgConfiguration.ImagePoolDirectory = String.Empty Then
                    MessageBox.Show("The Image Pool location has not been set up correctly. Go to Options to resolve this issue.", "Image Pool error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                strCriteria(0) = CStr(cfgConfiguration.ImagePoolDirectory)
            Case "pnlRWImages"
                'This option should be for one vehicle so all the filenames are from that vehicle
                'Assume there will be images in the R.W directory

                strRWNumber = cboCode.Text
                If cfgConfiguration.UseMechanic Then
                    strRWNumber = Me.strCurrentMechanicCreatedNumber
                End If

                ' "(All)" scans the vehicle folder and its subfolders. A single number scans only
                ' that folder, because boolDoFind stays False and subfolders are skipped.
                If Me.cboRoadWCNo.Text = RWC_ALL Then
                    If cfgConfiguration.ImageDirectory = String.Empty Then
                        MessageBox.Show("The Image Pool location has not been set up correctly. Go to Options to resolve this issue.", "Image Pool error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    strCriteria(0) = Path.Combine(CStr(cfgConfiguration.ImageDirectory), strRWNumber)
                    boolDoFind = True
                Else
                    strCriteria(0) = Path.Combine(CStr(cfgConfiguration.ImageDirectory), Path.Combine(strRWNumber, Me.cboRoadWCNo.Text))
                End If

        End Select

        'Search each directory in turn. Sub directories are added to the list when required
        Dim strNewDirectory As String
        ' Breadth-first walk. strCriteria acts as a queue that grows as subdirectories are found,
        ' and intCurrentDirectory starts at 0.
        Do While intCurrentDirectory < intDirectoryCount
            intCurrentDirectory = intCurrentDirectory + 1
            ' Dir with the Directory attribute also returns plain files, hence the GetAttr test.
            ' Dir keeps a single enumeration, so the subdirectory listing must finish before the
            ' file listing at the next Dir call starts.
            strNewDirectory = Dir(strCriteria(intCurrentDirectory - 1) & "\", FileAttribute.Directory)
            Do While strNewDirectory <> "" And boolDoFind
                If (GetAttr(strCriteria(intCurrentDirectory - 1) & "\" & strNewDirectory) And FileAttribute.Directory) = FileAttribute.Directory Then
                    intDirectoryCount = intDirectoryCount + 1
                    ' ReDim to intDirectoryCount leaves one spare slot past the last used index.
                    ReDim Preserve strCriteria(intDirectoryCount)
                    strCriteria(intDirectoryCount - 1) = strCriteria(intCurrentDirectory - 1) & "\" & strNewDirectory
                End If
                strNewDirectory = Dir()
            Loop

            ' Windows pattern matching ignores case, so .jpg files match too.
            strFilename = Dir(strCriteria(intCurrentDirectory - 1) & "\*.JPG", FileAttribute.Normal)

            Do While strFilename <> ""

                'Add the Road Worthy Pictureboxes
                Dim picImage As PictureBox = New PictureBox
                picImage.ContextMenuStrip = Me.mnuPicturePopup
                picImage.BorderStyle = BorderStyle.FixedSingle

                ' Example: with 3 columns, image i = 4 lands in row 1, column 1, at (15 + 130, 5 +
                ' 130) = (145, 135) when ImageSize is 100.
                intRow = i \ intMaxColumns
                intCol = i Mod intMaxColumns

                picImage.Location = New Point(15 + intCol * (cfgConfiguration.ImageSize + 30), 5 + intRow * (cfgConfiguration.ImageSize + 30))
                picImage.Size = New Size(cfgConfiguration.ImageSize, cfgConfiguration.ImageSize)
                ' The Tag holds the full file path. The thumbnail loaders read the file from it.
                picImage.Tag = Path.Combine(strCriteria(intCurrentDirectory - 1), strFilename)
                picImage.SizeMode = PictureBoxSizeMode.CenterImage
                ' The label name is built from this name by swapping "pic" for "lbl", and
                ' ResizePanel finds each label that way. The "0000" format keeps names fixed width
                ' up to 9999 images.
                picImage.Name = Replace(pnlFind.Name, "pnl", "pic") + "RW" + Format(i, "0000")

                LoadPictureBoxWithTagThumbnail(picImage)
                pnlFind.Controls.Add(picImage)

                AddHandler picImage.MouseUp, AddressOf PictureBoxMouseUp

                'enable the hovering and clicking
                AddHandler picImage.MouseHover, AddressOf HoverPictureBox
                AddHandler picImage.DoubleClick, AddressOf DoubleClickPictureBox

                'Add the text box for the R.W Panel
                Dim lblImage As New Label
                lblImage.AutoSize = True
                lblImage.Top = picImage.Top + picImage.Height
                lblImage.Left = picImage.Left
                lblImage.Text = strFilename
                lblImage.Tag = "Image"

                lblImage.Name = Replace(picImage.Name, "pic", "lbl")
                pnlFind.Controls.Add(lblImage)

                i = i + 1

                ' Counts and tab captions update per file, so the caption shows progress while
                ' loading.
                Select Case pnlFind.Name
                    Case "pnlCameraImages"
                        Me.intCameraImages = i
                        Me.tpgCamera.Text = "Camera (" & intCameraImages.ToString & ")"
                    Case "pnlImagePool"
                        Me.intPoolImages = i
                        Me.tpgImagePool.Text = "Image Pool (" & intPoolImages.ToString & ")"
                    Case "pnlRWImages"
                        Me.intRWImages = i
                        Me.tpgRoadWorthy.Text = "Road Worthy (" & intRWImages.ToString & ")"
                End Select

                strFilename = Dir()
            Loop
        Loop
    End Sub

    'Resize the road worthy images

    Public Sub LoadPictureBoxWithTagThumbnail(ByRef inPictureBox As PictureBox)
        LoadPictureBoxWithTagThumbnail(inPictureBox, inPictureBox.Tag.ToString)

    End Sub
    Public Sub LoadPictureBoxWithTagThumbnail(ByRef inPictureBox As PictureBox, ByVal strNewFileName As String)
        Dim imgPrevious As Image = inPictureBox.Image
        ' GetThumbnail returns Nothing when the file cannot be opened as an image or has no
        ' embedded thumbnail.
        inPictureBox.Image = GetThumbnail(strNewFileName)
        ' A reload (a resize or a transfer) releases the thumbnail it replaces.
        If imgPrevious IsNot Nothing Then imgPrevious.Dispose()
        inPictureBox.SizeMode = PictureBoxSizeMode.Zoom
        ' Picture Box does not have a thumbnail, due to the Image size. Create a picture box with message
        If inPictureBox.Image Is Nothing Then
            ' ThumbnailsOnly draws text instead of decoding the full image. The font scales with
            ' ImageSize, e.g. 6 points at ImageSize 100.
            If CBool(cfgConfiguration.ThumbnailsOnly) Then
                Dim TextBmp As Bitmap = New Bitmap(inPictureBox.Width, inPictureBox.Height)
                Dim tg As Graphics = Graphics.FromImage(TextBmp)
                Using fntMessage As New System.Drawing.Font("Microsoft Sans Serif", CSng(6 * cfgConfiguration.ImageSize / 100), FontStyle.Regular, GraphicsUnit.Point)
                    tg.DrawString("No Thumbnail Available", fntMessage, Drawing.Brushes.Black, 10, cfgConfiguration.ImageSize / 2)
                End Using
                If inPictureBox.BackgroundImage IsNot Nothing Then inPictureBox.BackgroundImage.Dispose()
                inPictureBox.BackgroundImage = TextBmp
                tg.Dispose()
            Else
                Dim callb As New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)
                Dim imgTemp As Bitmap
                imgTemp = New Bitmap(inPictureBox.Tag.ToString)
                Dim intWidth As Integer
                Dim intHeight As Integer
                If imgTemp.Width > imgTemp.Height Then
                    intWidth = cfgConfiguration.ImageSize
                    ' Keeps the aspect ratio with the long side at ImageSize. Example: a 4000x3000
                    ' photo at ImageSize 100 gives 100 x 75, with the result rounded to Integer.
                    intHeight = cfgConfiguration.ImageSize * imgTemp.Height / imgTemp.Width
                Else
                    intWidth = cfgConfiguration.ImageSize * imgTemp.Width / imgTemp.Height
                    intHeight = cfgConfiguration.ImageSize
                End If
                inPictureBox.Image = imgTemp.GetThumbnailImage(intWidth, intHeight, callb, IntPtr.Zero)
                ' GetThumbnailImage returns a separate image, so the full-size bitmap can be
                ' disposed at once.
                imgTemp.Dispose()
            End If
        End If
    End Sub

    Public Function GetThumbnail(ByVal path As String) As Image

        ' Create a new file stream from the given path
        Dim fs As FileStream = File.OpenRead(path)
        Dim Output As Image, Counter As Integer
        Dim ThumbData() As Byte, Properties As Imaging.PropertyItem, HasProperty As Boolean, CreatedImage As Image
        Dim HoldStream As MemoryStream, Ex As Exception

        ' Open the image
        Try
            ' Skipping image data validation avoids decoding the full pixels just to read the
            ' property list.
            CreatedImage = Image.FromStream(fs, False, False)
        Catch Ex
            fs.Close()
            Return Nothing
        End Try

        ' See if image has a preset thumbnail
        HasProperty = False
        For Counter = 0 To CreatedImage.PropertyIdList.Length - 1
            If CreatedImage.PropertyIdList(Counter) = THUMBNAIL_DATA Then
                HasProperty = True
                Exit For
            End If
        Next

        ' Close the file stream so the file is not locked during reading / writing
        fs.Close()

        ' If the file has a preset thumbnail, get it
        If HasProperty Then
            ' The property item must be read before CreatedImage is disposed.
            Properties = CreatedImage.GetPropertyItem(THUMBNAIL_DATA)
            CreatedImage.Dispose()

            ' Create the image from it's byte array
            ThumbData = Properties.Value
            ' HoldStream is left open because an Image created from a stream needs that stream for
            ' its lifetime.
            HoldStream = New MemoryStream(ThumbData.Length)
            HoldStream.Write(ThumbData, 0, ThumbData.Length)
            Output = System.Drawing.Image.FromStream(HoldStream)
        Else
            CreatedImage.Dispose()
            Output = Nothing
        End If
        Return Output
    End Function

    Private Sub btnCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCamera.Click

        Me.txtCamera.Text = BrowseForFolder(0)

        ' Saved immediately so the camera location survives a restart.
        My.Settings.strCamera = Me.txtCamera.Text
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Saves a typed location when focus leaves, not only one picked through the browse button.
    ''' </summary>
    Private Sub txtCamera_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCamera.Leave
        My.Settings.strCamera = Me.txtCamera.Text
        My.Settings.Save()
    End Sub

    Public Sub ResumeDrawing(ByVal Target As Control, ByVal Redraw As Boolean)
        ' Each SuspendDrawing must be followed by ResumeDrawing, or the control stays frozen.
        ' Refresh repaints whatever changed while drawing was off.
        SendMessage(CInt(Target.Handle), WM_SETREDRAW, 1, 0)
        If Redraw Then Target.Refresh()
    End Sub

    Public Sub SuspendDrawing(ByVal Target As Control)
        SendMessage(CInt(Target.Handle), WM_SETREDRAW, 0, 0)
    End Sub

    Public Sub ResumeDrawing(ByVal Target As Control)
        ResumeDrawing(Target, True)
    End Sub

    Private Sub ResizePanel(ByVal pnlResize As Panel)

        Dim intCol, intRow, intMaxColumns, i As Integer, ctlImage As Control, strLabel As String, ctlLabel As Control

        ' Skips layout while cfgConfiguration is not yet assigned, since the column maths needs
        ' ImageSize.
        If Not cfgConfiguration Is Nothing Then
            'Redraw off. Do not want to redraw until all of the controls are resized and in the correct location. If not,
            'then the scroll bar size is not lined up correctly due to the single threading of redraw.
            SuspendDrawing(pnlResize)

            'Calculate the number of columns
            intMaxColumns = pnlResize.Width \ (cfgConfiguration.ImageSize + 30)
            If intMaxColumns = 0 Then intMaxColumns = 1

            'If picture boxes are loaded
            pnlResize.AutoScrollPosition = New Point(0, 0)

            For Each ctlImage In pnlResize.Controls
                If TypeOf ctlImage Is PictureBox Then
                    intRow = i \ intMaxColumns
                    intCol = i Mod intMaxColumns
                    ctlImage.Location = New Point(15 + intCol * (cfgConfiguration.ImageSize + 30), 5 + intRow * (cfgConfiguration.ImageSize + 30))
                    ctlImage.Size = New Size(cfgConfiguration.ImageSize, cfgConfiguration.ImageSize)
                    LoadPictureBoxWithTagThumbnail(ctlImage)
                    i = i + 1
                    'Position the label under the image
                    strLabel = Replace(ctlImage.Name, "pic", "lbl")
                    ' Every picture box must have a label with the matching "lbl" name, otherwise
                    ' indexing the empty result throws.
                    ctlLabel = pnlResize.Controls.Find(strLabel, False)(0)
                    ctlLabel.AutoSize = True
                    ctlLabel.Top = ctlImage.Top + ctlImage.Height
                    ctlLabel.Left = ctlImage.Left
                End If
            Next
            ResumeDrawing(pnlResize)

            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Private Sub btnMoveCameraToPool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveCameraToPool.Click
        ' Both tabs are marked dirty before the transfer, since images leave the camera and arrive
        ' in the pool.
        boolCameraTabDirty = True
        boolPoolTabDirty = True
        Transfer(pnlCameraImages, pnlImagePool)
    End Sub

End Class
