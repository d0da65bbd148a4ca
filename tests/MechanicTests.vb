Imports System.Runtime.InteropServices

''' <summary>
''' Tests MechanicBTR and the main form in mechanic mode against VEHICLE.MEC and CUSTOMER.MEC. The
''' constructor writes both files fresh into each test's folder.
''' </summary>
Public Class MechanicTests
    Implements IDisposable

    Private ReadOnly strFolder As String = NewFolder()
    Private frmMain As frmMechRW

    Public Sub New()
        ' Vehicle keys as (offset, length) pairs: (7, 12), (7, 12) and (6, 13). The sale codes and
        ' [] are here so the mechanic-mode list can be shown to leave them out.
        WriteMechanicFile(Path.Combine(strFolder, "VEHICLE.MEC"), {7, 12, 7, 12, 6, 13},
            Vehicle("ABC123", "SMITH", 101, "FORD", "FALCON"),
            Vehicle("CASH SALE", "CASH SALE", 102, "", ""),
            Vehicle("XYZ789", "JONES", 103, "MAZDA", "THREE"),
            Vehicle("[]", "[]", 104, "", ""),
            Vehicle("cust sale", "CUST SALE", 105, "", ""))
        Dim objCustomer As New MechanicStructures.CustomerType
        objCustomer.Code = "SMITH".PadRight(12).ToCharArray
        objCustomer.Name = "John Smith".PadRight(30).ToCharArray
        ' Customer keys are (0, 4) and (7, 12), and there is one customer, SMITH.
        WriteMechanicFile(Path.Combine(strFolder, "CUSTOMER.MEC"), {0, 4, 7, 12}, RecordBytes(objCustomer))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frmMain IsNot Nothing Then frmMain.Close()
    End Sub

    ''' <summary>
    ''' A Mechanic data file in the Btrieve stand-in's layout (stubs/wbtrv32.c): the record length,
    ''' the keys' offsets and lengths (pairs), then the records.
    ''' </summary>
    Private Shared Sub WriteMechanicFile(ByVal strFile As String, ByVal intKeys() As Integer, ByVal ParamArray bytRecords()() As Byte)
        Using bwFile As New BinaryWriter(File.Create(strFile))
            ' The header takes its record length from the first record, so every record passed
            ' must be that length. Two Int32s, length then key count, come before the key values.
            bwFile.Write(bytRecords(0).Length)
            ' Integer division gives the number of pairs; for example, six values make 3 keys.
            bwFile.Write(intKeys.Length \ 2)
            For Each intValue As Integer In intKeys
                bwFile.Write(intValue)
            Next
            For Each bytRecord As Byte() In bytRecords
                bwFile.Write(bytRecord)
            Next
        End Using
    End Sub

    Private Shared Function Vehicle(ByVal strCode As String, ByVal strOwner As String, ByVal intCreated As Integer, ByVal strMake As String, ByVal strModel As String) As Byte()
        Dim objVehicle As New MechanicStructures.VehicleType
        objVehicle.Type = " ".ToCharArray
        ' Each text is padded with spaces to its field width, so the bytes hold space-padded text,
        ' as the untrimmed codes read back show.
        objVehicle.Code = strCode.PadRight(12).ToCharArray
        objVehicle.OwnerCode = strOwner.PadRight(12).ToCharArray
        objVehicle.Created.Number = intCreated
        ' Twenty-one ShortSpec entries (0 to 20); only Make and Model are filled.
        objVehicle.ShortSpec = New MechanicStructures.ShortSpecType(20) {}
        objVehicle.ShortSpec(0).Heading = "Make".PadRight(10).ToCharArray
        objVehicle.ShortSpec(0).Text = strMake.PadRight(10).ToCharArray
        objVehicle.ShortSpec(1).Heading = "Model".PadRight(10).ToCharArray
        objVehicle.ShortSpec(1).Text = strModel.PadRight(10).ToCharArray
        Return RecordBytes(objVehicle)
    End Function

    Private Shared Function RecordBytes(ByVal objRecord As Object) As Byte()
        ' Marshal.SizeOf gives the structure's unmanaged size, which becomes the record length
        ' written to the file.
        Dim bytRecord(Marshal.SizeOf(objRecord) - 1) As Byte
        Dim ptrRecord As IntPtr = Marshal.AllocHGlobal(bytRecord.Length)
        ' False, because the freshly allocated buffer holds no earlier structure to free.
        Marshal.StructureToPtr(objRecord, ptrRecord, False)
        Marshal.Copy(ptrRecord, bytRecord, 0, bytRecord.Length)
        Marshal.FreeHGlobal(ptrRecord)
        Return bytRecord
    End Function

    <Fact>
    Public Sub VehicleListsReadEveryRecordTrimmedAsEachOneDoes()
        ' GetVehiclesRegoCreatedNum returns every record in file order, with code and owner
        ' trimmed.
        Dim dbMechanic As New MechanicBTR(strFolder)
        Dim lstVehicles = dbMechanic.GetVehiclesRegoCreatedNum
        Assert.Equal({"ABC123", "CASH SALE", "XYZ789", "[]", "cust sale"}, lstVehicles.Select(Function(v) v.Code).ToArray)
        Assert.Equal("JONES", lstVehicles(2).OwnerCode)
        Assert.Equal(103, lstVehicles(2).CreatedNumber)

        Dim lstShort = dbMechanic.GetVehicles
        Assert.Equal(5, lstShort.Count)
        ' GetVehicles keeps the raw fields: "ABC123" plus six spaces fills the 12-character code.
        Assert.Equal("ABC123      ", lstShort(0).Code)
        Assert.Equal("FALCON    ", New String(lstShort(0).ShortSpec(1).Text))
    End Sub

    <Fact>
    Public Sub GetByCodeFindsOneAndMissesWithStatusFour()
        ' A hit leaves Status at 0. A miss returns an empty structure whose Code is Nothing and
        ' sets Status to 4.
        Dim dbMechanic As New MechanicBTR(strFolder)
        Assert.Equal("John Smith", New String(dbMechanic.GetCustomerByCode("SMITH").Name).Trim)
        Assert.Equal(0, dbMechanic.Status)
        Assert.Equal(103, dbMechanic.GetVehicleByCode("XYZ789").Created.Number)

        Assert.Null(dbMechanic.GetVehicleByCode("NOPE").Code)
        Assert.Equal(4, dbMechanic.Status)
        Assert.Null(dbMechanic.GetCustomerByCode("NOBODY").Code)
        Assert.Equal(4, dbMechanic.Status)
    End Sub

    <Fact>
    Public Sub AFolderWithoutTheFilesGivesStatusTwelveAndNoVehicles()
        ' A folder without the files: the open fails with status 12, the list is empty, and the
        ' next read reports 3.
        Dim dbMechanic As New MechanicBTR(NewFolder())
        Assert.Empty(dbMechanic.GetVehiclesRegoCreatedNum)
        ' The open's status goes to MechanicBTR's log; reading the file that did not open gives 3.
        Assert.EndsWith("BTRCALL Open Status = 12", File.ReadAllLines("log.txt").Reverse.Skip(1).First)
        Assert.Equal(3, dbMechanic.Status)
    End Sub

    <Fact>
    Public Sub MechanicModeListsVehiclesWithoutSalesAndFindsOne()
        frmMain = StartMain(strFolder, NewPictureDatabase(strFolder), strFolder)
        ' With the mechanic folder given, only ABC123 and XYZ789 are listed. CASH SALE, cust sale
        ' and [] are left out, and New is hidden.
        Assert.Equal({"ABC123", "XYZ789"}, frmMain.cboCode.Items.Cast(Of String).ToArray)
        Assert.False(frmMain.btnNewRego.Visible)

        frmMain.cboCode.SelectedIndex = 1
        ' Make and model keep the padding of their 10-character fields, while the customer is
        ' trimmed.
        Assert.Equal("MAZDA     ", frmMain.txtMake.Text)
        Assert.Equal("THREE     ", frmMain.txtModel.Text)
        Assert.Equal("JONES", frmMain.txtCustomer.Text)

        frmMain.cboCode.Text = "NOPE1"
        ' No answer is given, so Answering cancels the No match found box.
        Assert.Equal({"No match found"}, Answering(AddressOf frmMain.FindVehicle))
    End Sub

    <Fact>
    Public Sub FindByCustomerInMechanicModeFindsTheOwnersVehicle()
        frmMain = StartMain(strFolder, NewPictureDatabase(strFolder), strFolder)
        Answering(AddressOf frmMain.FindByCustomerToolStripMenuItem.PerformClick,
            Sub(f)
                Dim frmPrompt = DirectCast(f, frmTextPrompt)
                ' The prompt lists the owners sorted, and a lowercase entry still finds the
                ' vehicle of JONES.
                Assert.Equal({"JONES", "SMITH"}, frmPrompt.cboTextPrompt.Items.Cast(Of String).ToArray)
                frmPrompt.cboTextPrompt.Text = "jones"
                frmPrompt.OK_Button.PerformClick()
            End Sub)
        Assert.Equal("XYZ789", frmMain.cboCode.Text)

        ' An unknown name gives a message that shows the name in capitals.
        Answering(AddressOf frmMain.FindByCustomerToolStripMenuItem.PerformClick, Typing("nobody"), PressOKOnMessage("No vehicles found that match NOBODY"))
    End Sub

End Class
