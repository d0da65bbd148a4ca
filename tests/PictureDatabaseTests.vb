''' <summary>
''' Runs the main form and clsPictureRecord against a picture database built in each test's own
''' folder. The database holds three vehicles, two of them owned by SMITH, and certificate RW1 for
''' ABC123. Each test opens the form with StartMain and works its controls directly or through
''' Answering, whose returned captions show which dialogs came up and in what order. Results are
''' then read back with QueryValue, whose expected strings join one row's columns with "|". Dispose
''' closes the form so no window carries into the next test.
''' </summary>
Public Class PictureDatabaseTests
    Implements IDisposable

    Private ReadOnly strFolder As String = NewFolder()
    ''' <summary>
    ''' Three vehicles so the sorted order can be checked, with two sharing SMITH for Find by
    ''' Customer.
    ''' </summary>
    Private ReadOnly strDatabase As String = NewPictureDatabase(strFolder,
        "INSERT INTO VEHICLE VALUES ('ABC123', 'FORD', 'FALCON', 'SMITH')",
        "INSERT INTO VEHICLE VALUES ('XYZ789', 'MAZDA', 'THREE', 'SMITH')",
        "INSERT INTO VEHICLE VALUES ('JJJ111', 'HOLDEN', 'BARINA', 'JONES')",
        "INSERT INTO RWC (RWCNo, VehicleCode, Created) VALUES ('RW1', 'ABC123', '2026-01-02 10:00')")
    Private frmMain As frmMechRW

    Public Sub Dispose() Implements IDisposable.Dispose
        If frmMain IsNot Nothing Then frmMain.Close()
    End Sub

    <Fact>
    Public Sub StartListsVehiclesAndFindVehicleShowsItsDetailsAndRwcs()
        frmMain = StartMain(strFolder, strDatabase)
        ' The codes are listed sorted (ABC123, JJJ111, XYZ789), not in the order they were
        ' inserted.
        Assert.Equal({"ABC123", "JJJ111", "XYZ789"}, frmMain.cboCode.Items.Cast(Of String).ToArray)

        frmMain.cboCode.SelectedIndex = 0
        Assert.Equal("FORD", frmMain.txtMake.Text)
        Assert.Equal("FALCON", frmMain.txtModel.Text)
        Assert.Equal("SMITH", frmMain.txtCustomer.Text)
        ' (All) comes before the vehicle's RWCs, which is why index 1 selects RW1 in other tests.
        Assert.Equal({"(All)", "RW1"}, frmMain.cboRoadWCNo.Items.Cast(Of String).ToArray)
        ' No handle on the database file stays open after the vehicle is loaded.
        Assert.Equal(0, OpenHandles(strDatabase))
    End Sub

    <Fact>
    Public Sub FindVehicleRefusesAnEmptyAndAnUnknownRego()
        frmMain = StartMain(strFolder, strDatabase)
        ' An empty code gives Registration error and an unknown one gives No match found. Neither
        ' has an answer, so Answering cancels both.
        frmMain.cboCode.Text = String.Empty
        Assert.Equal({"Registration error"}, Answering(AddressOf frmMain.FindVehicle))
        frmMain.cboCode.Text = "NOPE1"
        Assert.Equal({"No match found"}, Answering(AddressOf frmMain.FindVehicle))
    End Sub

    <Fact>
    Public Sub AllListsEveryPictureOfTheVehicle()
        ' Photos in two RWC folders, though only RW1 is in the database. With (All) selected both
        ' are counted, giving intRWImages 2 and the caption.
        NewPhoto(Path.Combine(strFolder, "Images", "ABC123", "RW1"), "ABC123_RW1.JPG")
        NewPhoto(Path.Combine(strFolder, "Images", "ABC123", "RW2"), "ABC123_RW2.JPG")
        frmMain = StartMain(strFolder, strDatabase)
        frmMain.cboCode.SelectedIndex = 0
        Assert.Equal("(All)", frmMain.cboRoadWCNo.Text)
        Assert.Equal(2, frmMain.intRWImages)
        Assert.Equal("Road Worthy (2)", frmMain.tpgRoadWorthy.Text)
    End Sub

    <Fact>
    Public Sub NewVehicleAndEditVehicleSaveTheRow()
        frmMain = StartMain(strFolder, strDatabase)
        ' enterVehicle builds an answer that fills frmRego and presses its OK.
        Dim enterVehicle = Function(strMake As String, strModel As String, strCustomer As String) New Action(Of Form)(
            Sub(f)
                Dim frmVehicle = DirectCast(f, frmRego)
                frmVehicle.txtMake.Text = strMake
                frmVehicle.txtModel.Text = strModel
                frmVehicle.txtCustomer.Text = strCustomer
                frmVehicle.OK_Button.PerformClick()
            End Sub)
        frmMain.cboCode.Text = "NEW1"
        ' Answers go in order: blank details first, with the resulting message pressed OK; then
        ' frmRego comes back and is filled in, and the next dialog is answered Yes.
        Answering(AddressOf frmMain.btnNewRego.PerformClick,
            enterVehicle("", "", ""), Press(DialogResult.OK), enterVehicle("TOYOTA", "COROLLA", "BROWN"), Press(DialogResult.Yes))
        ' Make and model are stored as ShortSpec00Text and ShortSpec01Text.
        Assert.Equal("TOYOTA|COROLLA|BROWN", QueryValue(strDatabase, "SELECT ShortSpec00Text, ShortSpec01Text, CustomerName FROM VEHICLE WHERE Code = 'NEW1'"))
        Assert.Equal("NEW1", frmMain.cboCode.Text)

        ' Edit opens frmRego loaded with the saved row, and only the model is changed.
        Answering(AddressOf frmMain.btnEditRego.PerformClick,
            Sub(f)
                Dim frmVehicle = DirectCast(f, frmRego)
                Assert.Equal("TOYOTA", frmVehicle.txtMake.Text)
                frmVehicle.txtModel.Text = "CAMRY"
                frmVehicle.OK_Button.PerformClick()
            End Sub)
        Assert.Equal("TOYOTA|CAMRY|BROWN", QueryValue(strDatabase, "SELECT ShortSpec00Text, ShortSpec01Text, CustomerName FROM VEHICLE WHERE Code = 'NEW1'"))
        Assert.Equal("CAMRY", frmMain.txtModel.Text)

        ' A registration that is already there is refused by the database, and said so.
        frmMain.cboCode.Text = "XYZ789"
        Dim lstSeen = Answering(AddressOf frmMain.btnNewRego.PerformClick,
            enterVehicle("VW", "GOLF", "GREEN"), Press(DialogResult.Yes), Press(DialogResult.OK))
        ' The captions trace the path: the vehicle form, the Add Vehicle question answered Yes,
        ' then the database's error. The existing MAZDA row is left unchanged.
        Assert.Equal({"Update Registration Details", "Add Vehicle", "Error"}, lstSeen)
        Assert.Equal("MAZDA", QueryValue(strDatabase, "SELECT ShortSpec00Text FROM VEHICLE WHERE Code = 'XYZ789'"))
    End Sub

    <Fact>
    Public Sub AddRwcRefusesEmptyAndApostropheThenAddsAndSelects()
        frmMain = StartMain(strFolder, strDatabase)
        frmMain.cboCode.SelectedIndex = 0
        ' typeRwc fills the prompt's txtText box, not the cboTextPrompt box that Typing uses.
        Dim typeRwc = Function(strRwc As String) New Action(Of Form)(
            Sub(f)
                DirectCast(f, frmTextPrompt).txtText.Text = strRwc
                DirectCast(f, frmTextPrompt).OK_Button.PerformClick()
            End Sub)

        ' A lone space and a number containing an apostrophe are each refused with RWC Error, and
        ' the table still holds only RW1.
        Assert.Equal({"Enter Roadworthy Certificate", "RWC Error"}, Answering(AddressOf frmMain.btnAddRWC.PerformClick, typeRwc(" "), Press(DialogResult.OK)))
        Assert.Equal({"Enter Roadworthy Certificate", "RWC Error"}, Answering(AddressOf frmMain.btnAddRWC.PerformClick, typeRwc("RW'2"), Press(DialogResult.OK)))
        Assert.Equal("1", QueryValue(strDatabase, "SELECT COUNT(*) FROM RWC"))

        ' Only the prompt is answered: a valid number adds a row for the selected vehicle and
        ' becomes the selected certificate.
        Answering(AddressOf frmMain.btnAddRWC.PerformClick, typeRwc("RW2"))
        Assert.Equal("ABC123", QueryValue(strDatabase, "SELECT VehicleCode FROM RWC WHERE RWCNo = 'RW2'"))
        Assert.Equal("RW2", frmMain.cboRoadWCNo.Text)
    End Sub

    <Fact>
    Public Sub EditRwcSavesPassedAndRefusesASecondVisitBeforeTheFirst()
        frmMain = StartMain(strFolder, strDatabase)
        frmMain.cboCode.SelectedIndex = 0
        frmMain.cboRoadWCNo.SelectedIndex = 1
        ' The first OK has a second visit (9 Mar) before the first (10 Mar), which gives Invalid
        ' date, and frmRWC comes back. Setting the second visit to 12 Mar and checking Passed then
        ' saves.
        Dim lstSeen = Answering(AddressOf frmMain.btnEditRWC.PerformClick,
            Sub(f)
                Dim frmEdit = DirectCast(f, frmRWC)
                frmEdit.txtFirstVisit.Text = "10-Mar-2026"
                frmEdit.txtSecondVisit.Text = "09-Mar-2026"
                frmEdit.OK_Button.PerformClick()
            End Sub,
            Press(DialogResult.OK),
            Sub(f)
                Dim frmEdit = DirectCast(f, frmRWC)
                frmEdit.txtSecondVisit.Text = "12-Mar-2026"
                frmEdit.chkPassed.Checked = True
                frmEdit.OK_Button.PerformClick()
            End Sub)
        Assert.Equal({"Edit RWC", "Invalid date", "Edit RWC"}, lstSeen)
        ' Booleans are stored as 1 or 0, and the dates carry a midnight time.
        Assert.Equal("1|0|2026-03-10 00:00:00|2026-03-12 00:00:00", QueryValue(strDatabase, "SELECT Passed, Cancelled, FirstVisitDate, SecondVisitDate FROM RWC WHERE RWCNo = 'RW1'"))
        ' Saving the certificate also leaves no database handle open.
        Assert.Equal(0, OpenHandles(strDatabase))

        Answering(AddressOf frmMain.btnEditRWC.PerformClick,
            Sub(f)
                Dim frmEdit = DirectCast(f, frmRWC)
                Assert.True(frmEdit.chkPassed.Checked)
                Assert.Equal("10-Mar-2026", frmEdit.txtFirstVisit.Text)
                frmEdit.chkCancelled.Checked = True
                frmEdit.txtCancelledReason.Text = "Owner sold it"
                frmEdit.OK_Button.PerformClick()
            End Sub)
        ' The form opened with Passed checked, yet after Cancelled is checked the row stores
        ' Passed 0 and Cancelled 1 with the reason.
        Assert.Equal("0|1|Owner sold it", QueryValue(strDatabase, "SELECT Passed, Cancelled, CancelReason FROM RWC WHERE RWCNo = 'RW1'"))
    End Sub

    <Fact>
    Public Sub PictureRecordIsCreatedLocatedUpdatedAndAudited()
        Dim strPhoto As String = NewPhoto(strFolder, "P1.JPG")
        ' clsPictureRecord is used directly. The ACE provider part of the connection string is
        ' accepted, and the same database is reached with Data Source alone.
        Dim objRecord As New clsPictureRecord("Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & strDatabase & ";")
        Dim intID As Integer = objRecord.Create("ABC123", "RW1", strPhoto, 0)
        Assert.True(intID > 0)

        ' LocatePictureRecord matches on both the ID and the file name; a different name gives
        ' intPictureID -1.
        Dim objFound = objRecord.LocatePictureRecord(intID, strPhoto)
        Assert.Equal("ABC123", objFound.strRegoCode)
        Assert.Equal(-1, New clsPictureRecord("Data Source=" & strDatabase).LocatePictureRecord(intID, "other.JPG").intPictureID)

        objRecord.UpdateRegoAndRWC(intID, "XYZ789", "RW9", "0")
        objRecord.UpdateFileName(intID, strPhoto)
        Assert.Equal("XYZ789|RW9", QueryValue(strDatabase, "SELECT VehicleCode, RWCCode FROM Picture WHERE PictureID = " & intID))
        ' Three audit rows, one for each call: Create and the two updates.
        Assert.Equal("3", QueryValue(strDatabase, "SELECT COUNT(*) FROM PictureAudit WHERE PictureID = " & intID))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub CameraToPoolCopiesOrMoves(ByVal boolRemoveFromCamera As Boolean)
        Dim strCamera As String = Path.Combine(strFolder, "Camera")
        NewPhoto(strCamera, "A.JPG")
        NewPhoto(strCamera, "B.JPG")
        frmMain = StartMain(strFolder, strDatabase)
        ' RemoveFromCamera decides between copying and moving, and only the camera copy's presence
        ' depends on it.
        frmMain.cfgConfiguration.RemoveFromCamera = boolRemoveFromCamera
        frmMain.tabMechRW.SelectedTab = frmMain.tpgCamera
        frmMain.btnCameraRefresh.PerformClick()
        Assert.Equal("Camera (2)", frmMain.tpgCamera.Text)

        frmMain.chkCameraSelectAll.Checked = True
        Assert.Equal("2", frmMain.lblCameraSelectedPicCount.Text)
        frmMain.btnMoveCameraToPool.PerformClick()

        Assert.True(File.Exists(Path.Combine(strFolder, "Pool", "A.JPG")))
        Assert.Equal(Not boolRemoveFromCamera, File.Exists(Path.Combine(strCamera, "A.JPG")))
        Assert.Equal("Image Pool (2)", frmMain.tpgImagePool.Text)
        ' The camera caption drops to 0 even when the copied files are still in the camera folder.
        Assert.Equal("Camera (0)", frmMain.tpgCamera.Text)
    End Sub

    <Fact>
    Public Sub DeleteRemovesOnlyTheSelectedPicturesAfterConfirmation()
        NewPhoto(Path.Combine(strFolder, "Pool"), "A.JPG")
        NewPhoto(Path.Combine(strFolder, "Pool"), "B.JPG")
        frmMain = StartMain(strFolder, strDatabase)
        Assert.Same(frmMain.tpgImagePool, frmMain.tabMechRW.SelectedTab)
        Dim picFirst = frmMain.pnlImagePool.Controls.OfType(Of PictureBox).First
        ' Setting the BackColor to the configured selection colour and the count label to 1 takes
        ' the place of a click on the picture.
        picFirst.BackColor = frmMain.cfgConfiguration.SelectionColour
        frmMain.lblPoolSelectedPicCount.Text = "1"

        ' No keeps both files. Yes deletes only the first picture, whose Tag holds its path.
        Answering(AddressOf frmMain.btnImagePoolDelete.PerformClick, Press(DialogResult.No))
        Assert.Equal(2, Directory.GetFiles(Path.Combine(strFolder, "Pool")).Length)
        Answering(AddressOf frmMain.btnImagePoolDelete.PerformClick, Press(DialogResult.Yes))
        Assert.False(File.Exists(picFirst.Tag.ToString))
        Assert.Equal(1, Directory.GetFiles(Path.Combine(strFolder, "Pool")).Length)
        Assert.Equal("Image Pool (1)", frmMain.tpgImagePool.Text)
    End Sub

    <Fact>
    Public Sub FindByCustomerChoosesAmongTheCustomersVehicles()
        frmMain = StartMain(strFolder, strDatabase)
        ' The lowercase name still finds SMITH's two vehicles for the choice grid, and row 1,
        ' XYZ789, is chosen.
        Dim lstSeen = Answering(AddressOf frmMain.FindByCustomerToolStripMenuItem.PerformClick,
            Typing("smith"),
            Sub(f)
                Dim frmChoose = DirectCast(f, frmTableSelect)
                Assert.Equal(2, frmChoose.gridSelection.Rows.Count)
                frmChoose.gridSelection.Rows(1).Selected = True
                frmChoose.OK_Button.PerformClick()
            End Sub)
        Assert.Equal("XYZ789", frmMain.cboCode.Text)
        Assert.Equal("MAZDA", frmMain.txtMake.Text)

        Answering(AddressOf frmMain.FindByCustomerToolStripMenuItem.PerformClick, Typing("nobody"), PressOKOnMessage("No vehicles found that match NOBODY"))
    End Sub

    <Fact>
    Public Sub FindByRwcSelectsItsVehicleAndCertificate()
        frmMain = StartMain(strFolder, strDatabase)
        ' A lowercase rw1 finds RW1, selects its vehicle and certificate, and switches to the Road
        ' Worthy tab.
        Answering(AddressOf frmMain.FindByRWCToolStripMenuItem.PerformClick,
            Typing("rw1"))
        Assert.Equal("ABC123", frmMain.cboCode.Text)
        Assert.Equal("RW1", frmMain.cboRoadWCNo.Text)
        Assert.Same(frmMain.tpgRoadWorthy, frmMain.tabMechRW.SelectedTab)
    End Sub

    <Fact>
    Public Sub IntegrityCheckMarksAMissingFileAndAPhotoWithoutItsID()
        ' Two Picture rows for RW1: one whose file does not exist, and one whose file exists but
        ' carries no picture ID. The first is marked X in columns 3 to 5; the second is blank in
        ' column 3 and marked only in column 5.
        Dim strGone As String = Path.Combine(strFolder, "gone.JPG")
        Dim strUntagged As String = NewPhoto(strFolder, "untagged.JPG")
        Dim strDatabaseWithPicture As String = NewPictureDatabase(NewFolder(),
            "INSERT INTO Picture (FileName, VehicleCode, RWCCode, MechanicVehicleCreationNumber, FileTimeStamp) VALUES ('" & strGone & "', 'ABC123', 'RW1', 0, '2026-01-02 10:00:00')",
            "INSERT INTO Picture (FileName, VehicleCode, RWCCode, MechanicVehicleCreationNumber, FileTimeStamp) VALUES ('" & strUntagged & "', 'ABC123', 'RW1', 0, '2026-01-02 10:00:00')")
        Dim frmCheck As New frmIntegrityCheck
        ' The check shows its window modally inside the call; the grid is read while the window is
        ' open, and OK closes it.
        Answering(Sub() frmCheck.PerformRWCIntegrityCheck("RW1", "Data Source=" & strDatabaseWithPicture),
            Sub(f)
                Dim rowPicture = frmCheck.gridIntegrityCheck.Rows(0)
                Assert.Equal(strGone, rowPicture.Cells(1).Value)
                Assert.Equal({"X", "X", "X"}, {CStr(rowPicture.Cells(3).Value), CStr(rowPicture.Cells(4).Value), CStr(rowPicture.Cells(5).Value)})
                rowPicture = frmCheck.gridIntegrityCheck.Rows(1)
                Assert.Equal({"", "X"}, {CStr(rowPicture.Cells(3).Value), CStr(rowPicture.Cells(5).Value)})
                f.DialogResult = DialogResult.OK
            End Sub)
        ' The window caption names the RWC that was checked.
        Assert.Equal("RWC Integrity Check for RW1", frmCheck.Text)
    End Sub

End Class
