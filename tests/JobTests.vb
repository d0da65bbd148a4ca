Imports System.Reflection

''' <summary>
''' xUnit builds a new instance for every test, so each test gets its own folder and its own picture
''' database from these field initialisers. Dispose closes whatever main window the test opened.
''' </summary>
Public Class JobTests
    Implements IDisposable

    Private ReadOnly strFolder As String = NewFolder()
    ''' <summary>
    ''' Two vehicles, ABC123 and XYZ789, and certificate RW1 for ABC123. Tests select them by index
    ''' in that order.
    ''' </summary>
    Private ReadOnly strDatabase As String = NewPictureDatabase(strFolder,
        "INSERT INTO VEHICLE VALUES ('ABC123', 'FORD', 'FALCON', 'SMITH')",
        "INSERT INTO VEHICLE VALUES ('XYZ789', 'MAZDA', 'THREE', 'JONES')",
        "INSERT INTO RWC (RWCNo, VehicleCode, Created) VALUES ('RW1', 'ABC123', '2026-01-02 10:00')")
    Private frmMain As frmMechRW

    ''' <summary>
    ''' The tests share one display and one settings store, so a window left open would carry over
    ''' into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If frmMain IsNot Nothing Then frmMain.Close()
    End Sub

    ''' <summary>
    ''' A left click on a picture, as the picture box raises it.
    ''' </summary>
    Private Shared Sub ClickPicture(ByVal picPhoto As PictureBox)
        ' OnMouseUp is protected, so it is reached by reflection. A left button, one click, at (5,
        ' 5) is what the picture box's own MouseUp handler receives.
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(picPhoto, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub FirstStartAsksForMechanicThenOptionsAndOpensOnTheImagePool()
        ForgetSettings()
        ClearTrial()
        NewPhoto(Path.Combine(strFolder, "Pool"), "A.JPG")
        ' A first start cancelled in Options exits, and the next start is a first start again.
        frmMain = Global.MechRW.My.MyProject.Forms.frmMechRW
        ' The four answers go, in order, to whatever dialogs come to the top. The job returns only
        ' once frmMain is disposed, and the last caption is Configuration Error, so a cancelled
        ' Options ends this start.
        Dim lstCancelled = Answering(
            Sub()
                frmMain.Show()
                PumpEventsUntil(Function() frmMain.IsDisposed)
            End Sub,
            Press(DialogResult.Cancel), Press(DialogResult.OK), Press(DialogResult.Cancel), Press(DialogResult.OK))
        Assert.Equal("Configuration Error", lstCancelled.Last)
        ' Reload rereads the saved settings, so the second start sees only what the cancelled
        ' start left saved.
        Global.MechRW.My.Settings.Reload()

        ' My.Forms creates a new default instance when read after the earlier one was disposed.
        frmMain = Global.MechRW.My.MyProject.Forms.frmMechRW
        Dim lstSeen = Answering(
            Sub()
                frmMain.Show()
                ' The job runs until a fresh Configuration no longer reports FirstTime, that is,
                ' until the Options answer has been saved.
                PumpEventsUntil(Function() Not New Configuration().FirstTime)
            End Sub,
            Press(DialogResult.Cancel),
            Press(DialogResult.OK),
            Sub(f)
                Dim frmOptions = DirectCast(f, frmConfiguration)
                frmOptions.txtImageDirectory.Text = Path.Combine(strFolder, "Images")
                frmOptions.txtImagePoolDirectory.Text = Path.Combine(strFolder, "Pool")
                frmOptions.txtDatabasePath.Text = strDatabase
                frmOptions.OK_Button.PerformClick()
            End Sub)
        ' Exactly three dialogs: two pressed, then Options filled in.
        Assert.Equal(3, lstSeen.Count)
        Assert.False(New Configuration().FirstTime)
        ' After setup the window opens on the Image Pool tab. The database's two codes are in the
        ' list, and the one pool photo is counted in the caption.
        Assert.Same(frmMain.tpgImagePool, frmMain.tabMechRW.SelectedTab)
        Assert.Equal({"ABC123", "XYZ789"}, frmMain.cboCode.Items.Cast(Of String).ToArray)
        Assert.Equal("Image Pool (1)", frmMain.tpgImagePool.Text)
    End Sub

    <Fact>
    Public Sub LaterStartWarnsNearTheTrialsEndAndExitSavesTheWindowsPlace()
        ' Twenty days into the trial is past the sixteen-day point checked in AuthorisationTests,
        ' so the start shows one Trial Warning.
        Dim lstSeen = Answering(Sub() frmMain = StartMain(strFolder, strDatabase, intTrialDaysAgo:=20), Press(DialogResult.OK))
        Assert.Equal({"Trial Warning"}, lstSeen)
        frmMain.Location = New Point(40, 50)
        frmMain.Close()
        ' Closing the window stores its location in pointDeskTopLocation, and the next start puts
        ' the window back there.
        Assert.Equal(New Point(40, 50), Global.MechRW.My.Settings.pointDeskTopLocation)
        frmMain = StartMain(strFolder, strDatabase)
        Assert.Equal(New Point(40, 50), frmMain.Location)
    End Sub

    <Fact>
    Public Sub PoolDrawsThumbnailsAndCountsSelections()
        NewPhoto(Path.Combine(strFolder, "Pool"), "A.JPG")
        NewPhoto(Path.Combine(strFolder, "Pool"), "B.JPG")
        frmMain = StartMain(strFolder, strDatabase)
        Dim picFirst = frmMain.pnlImagePool.Controls.OfType(Of PictureBox).First
        ' With the default configuration the thumbnail is drawn as the picture box's
        ' BackgroundImage.
        Assert.NotNull(picFirst.BackgroundImage)

        frmMain.cfgConfiguration.ThumbnailsOnly = False
        frmMain.RefreshImagePoolToolStripMenuItem.PerformClick()
        picFirst = frmMain.pnlImagePool.Controls.OfType(Of PictureBox).First
        ' With ThumbnailsOnly off, the refresh sets Image scaled so its longer side is 100 pixels.
        ' Math.Max makes the check hold for portrait and landscape photos alike.
        Assert.Equal(100, Math.Max(picFirst.Image.Width, picFirst.Image.Height))

        ' Each click toggles selection: the first click makes the count 1, the second brings it
        ' back to 0.
        ClickPicture(picFirst)
        Assert.Equal("1", frmMain.lblPoolSelectedPicCount.Text)
        ClickPicture(picFirst)
        Assert.Equal("0", frmMain.lblPoolSelectedPicCount.Text)
        frmMain.chkPoolSelectedAll.Checked = True
        Assert.Equal("2", frmMain.lblPoolSelectedPicCount.Text)
        ' The tab caption counts all pool photos, not only the selected ones.
        Assert.Equal("Image Pool (2)", frmMain.tpgImagePool.Text)
    End Sub

    <Fact>
    Public Sub CameraToRwcFilesThePhotoUnderTheVehicleAndRecordsIt()
        ' The fourth item in the folder chain is filled by the RW1 selection: cboRoadWCNo index 1
        ' is RW1, because index 0 is (All).
        NewPhoto(Path.Combine(strFolder, "Camera"), "IMG1.JPG")
        frmMain = StartMain(strFolder, strDatabase)
        frmMain.cboCode.SelectedIndex = 0
        frmMain.cboRoadWCNo.SelectedIndex = 1
        frmMain.tabMechRW.SelectedTab = frmMain.tpgCamera
        frmMain.btnCameraRefresh.PerformClick()
        frmMain.chkCameraSelectAll.Checked = True

        ' Stamping the banner and picture ID stops at this host's image library (README).
        Assert.ThrowsAny(Of Exception)(AddressOf frmMain.btnCameraToRoadWorthy.PerformClick)
        ' The click throws, yet the photo has already been filed under the vehicle and RWC, the
        ' camera copy remains, and one Picture row with one PictureAudit row exists.
        Assert.True(File.Exists(Path.Combine(strFolder, "Images", "ABC123", "RW1", "ABC123_RW1.JPG")))
        Assert.True(File.Exists(Path.Combine(strFolder, "Camera", "IMG1.JPG")))
        Dim strPictureID As String = QueryValue(strDatabase, "SELECT PictureID FROM Picture WHERE VehicleCode = 'ABC123' AND RWCCode = 'RW1'")
        Assert.NotEqual(String.Empty, strPictureID)
        Assert.Equal("1", QueryValue(strDatabase, "SELECT COUNT(*) FROM PictureAudit WHERE PictureID = " & strPictureID))
    End Sub

    <Fact>
    Public Sub RwcToPoolRefusesAPhotoWithoutAPictureID()
        ' The photo sits in the RWC folder, but the database has no Picture row for it.
        Dim strPhoto As String = NewPhoto(Path.Combine(strFolder, "Images", "ABC123", "RW1"), "ABC123_RW1.JPG")
        frmMain = StartMain(strFolder, strDatabase)
        frmMain.cboCode.SelectedIndex = 0
        frmMain.cboRoadWCNo.SelectedIndex = 1
        frmMain.tabMechRW.SelectedTab = frmMain.tpgRoadWorthy
        frmMain.chkRWSelectAll.Checked = True
        Dim lstSeen = Answering(AddressOf frmMain.btnRWToImagePool.PerformClick, Press(DialogResult.OK))
        ' One Error box, and the file stays where it was.
        Assert.Equal({"Error"}, lstSeen)
        Assert.True(File.Exists(strPhoto))
    End Sub

    <Fact>
    Public Sub UnknownRwcIsCreatedAndAnotherVehiclesRwcIsReassigned()
        frmMain = StartMain(strFolder, strDatabase)
        frmMain.cboCode.SelectedIndex = 0
        frmMain.cboRoadWCNo.Text = "RW5"
        ' An RWC number that is not in the database is created for the selected vehicle once the
        ' question is answered Yes.
        Assert.Equal({"Create certificate"}, Answering(AddressOf frmMain.FindRWC, Press(DialogResult.Yes)))
        Assert.Equal("ABC123", QueryValue(strDatabase, "SELECT VehicleCode FROM RWC WHERE RWCNo = 'RW5'"))

        frmMain.cboCode.SelectedIndex = 1
        frmMain.cboRoadWCNo.Text = "RW1"
        ' RW1 belongs to ABC123, so selecting XYZ789 gives an RWC Error question. Yes moves RW1 to
        ' XYZ789, and Nothing Found follows.
        Assert.Equal({"RWC Error", "Nothing Found"}, Answering(AddressOf frmMain.FindRWC, Press(DialogResult.Yes), Press(DialogResult.OK)))
        Assert.Equal("XYZ789", QueryValue(strDatabase, "SELECT VehicleCode FROM RWC WHERE RWCNo = 'RW1'"))
    End Sub

    <Fact>
    Public Sub PictureMenuEnlargesAndShowsDetailsAndProperties()
        NewPhoto(Path.Combine(strFolder, "Pool"), "A.JPG")
        frmMain = StartMain(strFolder, strDatabase)
        ClickPicture(frmMain.pnlImagePool.Controls.OfType(Of PictureBox).First)

        Answering(AddressOf frmMain.EnlargeToolStripMenuItem.PerformClick,
            Sub(f)
                Dim picEnlarged As PictureBox = DirectCast(f, frmImage).picImage
                ' CInt rounds the product; for example, a 1024-pixel-wide screen gives 921.6,
                ' which becomes 922.
                Assert.Equal(CInt(Screen.PrimaryScreen.Bounds.Width * 0.9), picEnlarged.Image.Width)
                ' A click on the picture closes it.
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(picEnlarged, {EventArgs.Empty})
            End Sub)
        ' The main form must be enabled again once the enlarged view closes.
        Assert.True(frmMain.Enabled)
        Answering(AddressOf frmMain.DetailsToolStripMenuItem.PerformClick,
            Sub(f)
                Assert.Contains("no picture ID", DirectCast(f, frmPictureDetails).lblStatus.Text)
                f.DialogResult = DialogResult.Cancel
            End Sub)
        ' Assert.Single: Advanced Properties opens exactly one dialog, which is closed with OK.
        Assert.Single(Answering(AddressOf frmMain.AdvancedPropertiesToolStripMenuItem.PerformClick, Press(DialogResult.OK)))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        ' A new frmMechRW is used without StartMain; only its About box is opened.
        Using frmMainWindow As New frmMechRW
            Answering(AddressOf frmMainWindow.AboutToolStripMenuItem.PerformClick,
                Sub(f)
                    Dim frmAbout = DirectCast(f, frmAboutBox)
                    Assert.Equal("MechRW", frmAbout.lblProductName.Text)
                    Assert.Equal("Version 1.0.0.0", frmAbout.lblVersion.Text)
                    frmAbout.OK_Button.PerformClick()
                End Sub)
        End Using
    End Sub

End Class
