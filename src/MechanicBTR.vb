''' <summary>
''' MechRW Library. For Mechanic
''' </summary>
Public Class MechanicBTR

#Region "REGION Variables"
    ''' <summary>
    ''' VB array bounds are inclusive, so this block is 129 bytes.
    ''' </summary>
    Private PosBlock(128) As Byte

    Private DataBuffer(32000) As Byte   'Size of buffer for BTR calls

    'Used by BtrCall routine
    Private DataBufferLen As Integer      'Requested size of data to be written/required to be read
    Private KeyBuffer As String           'Key value; get first/next write the record's key into it
    Private KeyBufferLen As Integer       'Length of KeyPath
    Private KeyNum As Integer
    Private OpCode As Integer
    Private DataFileOpen As Integer 'Used to tell us whether or not the file has been opened by OpenBtr
    Private Location As String
    Private AppLocation As String 'The application startup path for Log file
    Private LogFileName As String = "log.txt" 'Name of our Log file

    Private AccountTransaction As MechanicStructures.AccountTransactionType
    Private Current As MechanicStructures.CurrentType
    Private Part As MechanicStructures.PartType
    Private Vehicle As MechanicStructures.VehicleType
    Private Customer As MechanicStructures.CustomerType

#End Region

#Region "REGION DECLARATIONS"
    'DEFINES class library for BTRV32.DLL
    Protected Declare Function BTRCALL _
    Lib "wbtrv32.dll" (
    ByVal Opcode As Short,
    ByVal Cursor As Byte(),
    ByRef DataBuffer As MechanicStructures.CustomerType,
    ByRef DataBufferLength As Short,
    ByVal KeyBuffer As String,
    ByVal KeyLength As Short,
    ByVal KeyNum As Short) As Short


    ''' <summary>
    ''' This overload takes a VehicleType buffer. VB picks the overload from the type of the
    ''' DataBuffer argument, so the Customer and Vehicle calls reach the same DLL entry.
    ''' </summary>
    Protected Declare Function BTRCALL _
    Lib "wbtrv32.dll" (
    ByVal Opcode As Short,
    ByVal Cursor As Byte(),
    ByRef DataBuffer As MechanicStructures.VehicleType,
    ByRef DataBufferLength As Short,
    ByVal KeyBuffer As String,
    ByVal KeyLength As Short,
    ByVal KeyNum As Short) As Short

    Private currentBTRStatus As Integer

    ReadOnly Property Status() As Integer
        Get
            Return currentBTRStatus
        End Get
    End Property
#End Region

#Region "REGION BTR Functions"
    Public Sub New(ByVal loc As String)

        'Sets the location of the BTR datafiles, which needs to be sent to the dll
        Location = loc
        ' This is captured once at construction, so later changes to the current directory do
        ' not change AppLocation.
        AppLocation = System.Environment.CurrentDirectory
        Log("")
        Log("-------------------- New Session : " + DateTime.Now.ToString + " ---------------------")
        Log("MechanicBTR loaded. Current Directory is " + AppLocation)

    End Sub
    Private Sub OpenBTR_Customer()
        'This subroutine is used to open the customer datafile. We store the opened status
        'in a variable that can be polled by the calling program
        OpCode = BTR_OP_CODES.OPEN
        KeyBufferLen = 128
        KeyBuffer = IO.Path.Combine(Location, CUSTOMER_DF)
        KeyNum = -64 '-64 = BtrVariableKeys

        DataBufferLen = 16000
        currentBTRStatus = BTRCALL(CShort(OpCode), PosBlock, Customer, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)
        Log("BTRCALL Open Status = " + Status.ToString)

        If (Status = 0) Then
            Log("File " + KeyBuffer + " open.")
            ' The flag is set only when the open succeeds. After a failed open, CloseBTR skips
            ' the close call.
            DataFileOpen = 1
        Else
            Log("Failed to open file : " + KeyBuffer)
        End If
    End Sub
    Private Sub OpenBTR_Vehicle()
        'This subroutine is used to open the vehicle datafile. We store the opened status
        'in a variable that can be polled by the calling program
        OpCode = BTR_OP_CODES.OPEN
        KeyBufferLen = 128
        KeyBuffer = IO.Path.Combine(Location, VEHICLE_DF)
        KeyNum = -64 '-64 = BtrVariableKeys

        DataBufferLen = 16000
        currentBTRStatus = BTRCALL(CShort(OpCode), PosBlock, Vehicle, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)
        Log("BTRCALL Open Status = " + Status.ToString)

        If (Status = 0) Then
            Log("File " + KeyBuffer + " open.")
            DataFileOpen = 1
        Else
            Log("Failed to open file : " + KeyBuffer)
        End If
    End Sub
    ''' <summary>
    ''' CloseBTR can be called more than once, because the flag stops a second close.
    ''' </summary>
    Public Sub CloseBTR()
        'This subroutine closes the open data file by using the cursor stored in PosBlock
        'Never close if we aren't open !
        If (DataFileOpen = 1) Then
            OpCode = BTR_OP_CODES.CLOSE
            Dim Status As Integer
            ' The local Status hides the property, so closing never overwrites
            ' currentBTRStatus. Callers and the Get functions therefore still see the status
            ' of the last read after CloseBTR runs.
            Status = BTRCALL(CShort(OpCode), PosBlock, Customer, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)
            Log("BTRCALL Close Status = " + Status.ToString())
            DataFileOpen = 0
        End If
    End Sub


#End Region


#Region "REGION Database Get Functions"
    Public Function GetCustomerByCode(ByVal CustCode As String) As MechanicStructures.CustomerType
        ' Each lookup opens and closes its own file, and all files share one PosBlock. Calls
        ' on one instance must therefore not overlap.
        OpenBTR_Customer()
        OpCode = BTR_OP_CODES.GETEQUAL 'Read key-value
        ' This pads the key to 12 characters, so "AB1" becomes "AB1" followed by 9 spaces,
        ' with a length of 12. A code longer than 12 is passed unchanged at its full length.
        KeyBuffer = CustCode.PadRight(12)
        KeyBufferLen = KeyBuffer.Length
        KeyNum = 1
        currentBTRStatus = BTRCALL(CShort(OpCode), PosBlock, Customer, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)
        Log("BTRCALL Read Status for key '" + CustCode + "' = " + Status.ToString)
        CloseBTR()

        ' This test runs after CloseBTR on purpose. Status still holds the read result here,
        ' not the close result.
        If (Status = 0) Then
            Return Customer
        End If


        ' Callers can test Status to tell a failed read from a real record.
        Return Nothing


    End Function
    Public Function GetVehicleByCode(ByVal VCode As String) As MechanicStructures.VehicleType
        OpenBTR_Vehicle()
        OpCode = BTR_OP_CODES.GETEQUAL 'Read key-value
        ' The vehicle key is one space followed by the code padded to 12, so "XYZ" gives a key
        ' 13 characters long.
        KeyBuffer = " " + VCode.PadRight(12)
        KeyBufferLen = KeyBuffer.Length
        KeyNum = 2
        currentBTRStatus = BTRCALL(CShort(OpCode), PosBlock, Vehicle, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)
        Log("BTRCALL Read Status for key '" + KeyBuffer + "' = " + Status.ToString)
        CloseBTR()
        If (Status = 0) Then
            Return Vehicle
        End If
        Return Nothing
    End Function


    Public Function GetVehicles() As List(Of MechanicStructures.VehicleType_Short)
        OpenBTR_Vehicle()
        ' Room for the longest Btrieve key (255), which get first/next return here.
        KeyBuffer = Space(255)
        KeyBufferLen = KeyBuffer.Length
        KeyNum = 0
        Dim list As New List(Of MechanicStructures.VehicleType_Short)
        OpCode = BTR_OP_CODES.GETFIRST 'go to first record
        Dim tmp As MechanicStructures.VehicleType_Short
        ' This gets the first record by key 0. Any non-zero status, including an empty file,
        ' ends the loop below and returns an empty list.
        currentBTRStatus = BTRCALL(CShort(OpCode), PosBlock, Vehicle, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)

        OpCode = BTR_OP_CODES.GETNEXT 'step to next record
        While (Status = 0)

            tmp = New MechanicStructures.VehicleType_Short
            ' The code is copied without trimming, so any trailing padding from the record
            ' stays in the list.
            tmp.Code = New String(Vehicle.Code)

            tmp.ShortSpec = Vehicle.ShortSpec
            tmp.LongSpec = Vehicle.LongSpec

            list.Add(tmp)

            currentBTRStatus = BTRCALL(CShort(OpCode), PosBlock, Vehicle, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)
        End While
        CloseBTR()
        Return list
    End Function
    Public Function GetVehiclesRegoCreatedNum() As List(Of MechanicStructures.VehicleType_ShortSpec)
        OpenBTR_Vehicle()
        ' Room for the longest Btrieve key (255), which get first/next return here.
        KeyBuffer = Space(255)
        KeyBufferLen = KeyBuffer.Length
        KeyNum = 0
        Dim list As New List(Of MechanicStructures.VehicleType_ShortSpec)
        OpCode = BTR_OP_CODES.GETFIRST 'go to first record
        Dim tmp As MechanicStructures.VehicleType_ShortSpec
        currentBTRStatus = BTRCALL(CShort(OpCode), PosBlock, Vehicle, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)

        OpCode = BTR_OP_CODES.GETNEXT 'step to next record
        While (Status = 0)

            tmp = New MechanicStructures.VehicleType_ShortSpec
            ' Unlike GetVehicles, this trims the code and the owner code.
            tmp.Code = New String(Vehicle.Code).Trim

            tmp.ShortSpec = Vehicle.ShortSpec

            tmp.CreatedNumber = Vehicle.Created.Number
            tmp.OwnerCode = New String(Vehicle.OwnerCode).Trim

            list.Add(tmp)

            currentBTRStatus = BTRCALL(CShort(OpCode), PosBlock, Vehicle, DataBufferLen, KeyBuffer, KeyBufferLen, KeyNum)
        End While
        CloseBTR()
        Return list
    End Function
#End Region

#Region "REGION Logging"
    Private Sub Log(ByVal Value As String)
        Dim sw As IO.StreamWriter

        Dim path As Object = IO.Path.Combine(AppLocation, LogFileName)
        Dim datestr As String = DateTime.Now.ToString
        ' The log file is opened in append mode and closed after each line, so every entry
        ' reaches disk before the next file operation.
        sw = New IO.StreamWriter(path, True)
        sw.WriteLine(datestr + " : " + Value)
        sw.Close()
    End Sub
#End Region

End Class
