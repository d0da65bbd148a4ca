Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Win32

Public Class Authorisation

    ''' <summary>
    ''' Every value in the numbers file and the trial start value is XORed with this constant;
    ''' because XOR is its own inverse, the same operation both stores and reads a value.
    ''' </summary>
    Private Const Bamboozle As Integer = 826366246
    ''' <summary>
    ''' Used only for the last-run value, so it is stored differently from the trial value under the
    ''' same registry key.
    ''' </summary>
    Private Const Bamboozle2 As Integer = 844187926
    ''' <summary>
    ''' Both the trial start and the last-run value live under this per-user registry key.
    ''' </summary>
    Const OBFISCATION_KEY_NAME As String = "HKEY_CURRENT_USER\Software\Classes\VirtualStore\MACHINE\SOFTWARE\Btrieve Technologies\Microkernel Workstation Engine"
    Const OBFISCATION_VALUE_NAME As String = "ShellID"
    Const DATE_CHECK_NAME As String = "ACECode"

    ''' <summary>
    ''' Eighteen slots (0 to 17) hold the numbers file as stored. Slot 1 is the machine code, slots
    ''' 2 and 3 are option bit sets, and slot 4 is the expiry date. Slot 0 is carried through but
    ''' never interpreted.
    ''' </summary>
    Private intNumbers(17) As Long
    Private boolUsingMechanic As Boolean = False
    Private strMechanicAppDirectory As String = String.Empty
    Private dateTrialStart As Date
    ''' <summary>
    ''' When set, CheckNumbersValidity ignores the BIOS-derived byte and compares only the disk part
    ''' of the machine code.
    ''' </summary>
    Private boolRunAsVM As Boolean = False

    ''' <summary>
    ''' ReadNumbers must run before any check reads intNumbers. CheckTrialPeriod runs here so that,
    ''' on first use, it stamps the trial start in the registry and sets dateTrialStart for
    ''' GetTrialEndDate.
    ''' </summary>
    Public Sub New(ByVal boolMech As Boolean, ByVal strMechDir As String, ByVal boolvm As Boolean)
        boolUsingMechanic = boolMech
        strMechanicAppDirectory = strMechDir
        boolRunAsVM = boolvm
        ReadNumbers()
        CheckTrialPeriod()
    End Sub

    Public Enum AuthorityCodes
        AUTHORISED
        NOT_AUTHORISED
        DATE_EXPIRED
        INVALID_TERMINAL
        NO_FILE
        TRIAL_EXPIRED
        TRIAL_WARNING
    End Enum

    Public Enum TrialAuthorityCodes
        AUTHORISED
        NOT_AUTHORISED
        IN_WARNING_PERIOD
    End Enum

    ''' <summary>
    ''' Returns the machine code in its stored form, the same form slot 1 holds in the file, since
    ''' GetNumber(1) undoes this XOR.
    ''' </summary>
    Public Function GetEncodedFirstLine() As Long
        Return EncodedFirstLine() Xor Bamboozle
    End Function

    Public Function GetTrialEndDate() As Date
        Return dateTrialStart.AddDays(30)
    End Function

    ''' <summary>
    ''' Builds an eight-hex-digit code from four fields: 3 digits of disk serial, 1 digit fixed at
    ''' 0, 2 digits from the BIOS release date, and 2 check digits fixed at 0. For disk part ABC and
    ''' BIOS value 1F the string is ABC01F00, returned as the value of that hex string.
    ''' </summary>
    Private Function EncodedFirstLine() As Long

        Dim intDiskNumber As Integer
        Dim strComputer As String
        Dim objWMIService As Object
        Dim colItems As Object
        Dim objItem As Object
        Dim strReleaseDate As String
        Dim strMonthYear As String
        Dim strFirstPart As String
        Dim strSecondPart As String
        Dim strThirdPart As String
        Dim strFourthPart As String
        Dim strBasic As Short = 1
        Dim strCheckDigit As Integer
        Dim strValue As Integer
        Dim strNumber As String

        strComputer = "."
        intDiskNumber = GetDiskID(strComputer)
        objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        colItems = objWMIService.ExecQuery("Select * from Win32_BIOS")
        objItem = New Object
        strReleaseDate = String.Empty
        ' Only the first BIOS instance is used. If none is returned, the empty string makes the
        ' Substring calls below throw.
        For Each objItem In colItems
            strReleaseDate = objItem.ReleaseDate
            Exit For
        Next

        ' Joins characters 5 to 8 with characters 3 and 4 of the release date, reads them as a
        ' decimal number and keeps the remainder mod 256 so it fits two hex digits. For example,
        ' 61215 Mod 256 = 31, which is hex 1F.
        strMonthYear = (strReleaseDate.Substring(4, 4) & strReleaseDate.Substring(2, 2))
        strValue = Val(strMonthYear) Mod 256

        '''''''''''''''''''''''''''''''''''''''''''''
        ' CREATE THE NUMBER
        '''''''''''''''''''''''''''''''''''''''''''''
        strBasic = 0
        strCheckDigit = 0

        strFirstPart = Right$(("000" & Hex(intDiskNumber)), 3)
        strSecondPart = Right$(("0" & Hex(strBasic)), 1)
        strThirdPart = Right$(("00" & Hex(strValue)), 2)
        strFourthPart = Right$(("00" & Hex(strCheckDigit)), 2)
        '''''''''''''''''''''''''''''''''''''''''''''
        ' END NUMBER CREATION
        '''''''''''''''''''''''''''''''''''''''''''''

        strNumber = strFirstPart + strSecondPart + strThirdPart + strFourthPart

        Return Convert.ToInt64(strNumber, 16)

    End Function


    ''' <summary>
    ''' The strComputer argument is not used; the serial always comes from drive C.
    ''' </summary>
    Private Function GetDiskID(ByVal strComputer As String) As Integer

        Dim objFS As Object
        Dim objDrive As Object
        Dim strPath As String

        objFS = CreateObject("Scripting.FileSystemObject")

        strPath = "C:\"

        objDrive = objFS.GetDrive(objFS.GetDriveName(objFS.GetAbsolutePathName(strPath)))

        ' Mod 4096 keeps a non-negative serial within three hex digits (0 to FFF), the width
        ' EncodedFirstLine pads to.
        Return (objDrive.SerialNumber Mod 4096)

    End Function

    ''' <summary>
    ''' With the Mechanic layout, a numbers file is required, and a valid file without option 20
    ''' falls back to the trial period. Without Mechanic, a missing file means trial only, while a
    ''' present file must be valid and have option 20 set, with no trial fallback.
    ''' </summary>
    Public Function AuthorityCheck() As AuthorityCodes
        If boolUsingMechanic Then
            ' Mechanic Version
            If intNumbers(1) = 0 Then Return AuthorityCodes.NO_FILE
            Dim t As AuthorityCodes = CheckNumbersValidity()
            If t <> AuthorityCodes.AUTHORISED Then Return t
            If GetOption(20) = True Then
                Return AuthorityCodes.AUTHORISED
            Else
                Dim u As TrialAuthorityCodes = CheckTrialPeriod()
                Select Case u
                    Case TrialAuthorityCodes.IN_WARNING_PERIOD : Return AuthorityCodes.TRIAL_WARNING
                    Case TrialAuthorityCodes.AUTHORISED : Return AuthorityCodes.AUTHORISED
                    Case TrialAuthorityCodes.NOT_AUTHORISED : Return AuthorityCodes.TRIAL_EXPIRED
                    Case Else : Return AuthorityCodes.NOT_AUTHORISED
                End Select
            End If
        Else
            ' Version 2
            If intNumbers(1) = 0 Then
                Dim u As TrialAuthorityCodes = CheckTrialPeriod()
                Select Case u
                    Case TrialAuthorityCodes.IN_WARNING_PERIOD : Return AuthorityCodes.TRIAL_WARNING
                    Case TrialAuthorityCodes.AUTHORISED : Return AuthorityCodes.AUTHORISED
                    Case TrialAuthorityCodes.NOT_AUTHORISED : Return AuthorityCodes.TRIAL_EXPIRED
                    Case Else : Return AuthorityCodes.NOT_AUTHORISED
                End Select
            Else
                Dim t As AuthorityCodes = CheckNumbersValidity()
                If t <> AuthorityCodes.AUTHORISED Then Return t
                If GetOption(20) = True Then
                    Return AuthorityCodes.AUTHORISED
                Else
                    Return AuthorityCodes.NOT_AUTHORISED
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' A wrong machine code yields INVALID_TERMINAL before the expiry date is looked at.
    ''' </summary>
    Public Function CheckNumbersValidity() As AuthorityCodes
        Dim currentCode As Long = EncodedFirstLine()
        Dim codeNumberValue As Long = GetNumber(1)
        ' Clears the stored check byte and the fixed nibble so that only the disk and BIOS fields
        ' are compared. The current code already has zeros in those places.
        codeNumberValue = codeNumberValue And &HFFF0FF00
        If boolRunAsVM Then
            ' Clears the BIOS byte on both sides, leaving only the disk serial part to match.
            codeNumberValue = codeNumberValue And &HFFFF00FF
            currentCode = currentCode And &HFFFF00FF
        End If

        If currentCode <> codeNumberValue Then Return AuthorityCodes.INVALID_TERMINAL

        Dim dateCheck As Date = GetNumberAsDate(4)
        ' The licence stays valid through its expiry day itself. A zero or unreadable date decodes
        ' to an early date and so always reports DATE_EXPIRED.
        If dateCheck < Date.Today Then Return AuthorityCodes.DATE_EXPIRED
        Return AuthorityCodes.AUTHORISED
    End Function

    ''' <summary>
    ''' intValues(i) goes into slot i+1, so slot 0 is kept as it was and at most 17 values fit.
    ''' Values are written as given, so callers pass them already XORed. Each slot is written as a
    ''' 4-byte Int32, giving 72 bytes, and Convert.ToInt32 throws OverflowException for a slot
    ''' outside the Int32 range.
    ''' </summary>
    Public Sub WriteNumbers(ByVal intValues() As Long)

        Dim strFileName As String = FindNumbersFileLocation()

        ' With no file location found, nothing is written, not even the in-memory slots.
        If strFileName <> String.Empty Then

            Dim lngVal As Integer = 0
            For lngVal = 0 To intValues.Length - 1
                intNumbers((lngVal + 1)) = intValues(lngVal)
            Next

            Dim fstr As New FileStream(strFileName, FileMode.Create, FileAccess.Write, FileShare.Write)
            Dim br As New BinaryWriter(fstr)
            Dim toSave As Integer

            For lngVal = 0 To 17
                toSave = Convert.ToInt32(intNumbers(lngVal))
                br.Write(toSave)
            Next
            br.Close()
            fstr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads exactly 18 unsigned 32-bit values. A shorter file makes ReadUInt32 throw
    ''' EndOfStreamException. With no location found, the array is left as it is.
    ''' </summary>
    Private Sub ReadNumbers()

        Dim strFileName As String = FindNumbersFileLocation()

        If strFileName <> String.Empty Then

            Dim bytValue As Integer = 0
            Dim longVal As UInteger
            If File.Exists(strFileName) Then
                Dim fstr As New FileStream(strFileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                Dim br As New BinaryReader(fstr)

                For bytValue = 0 To 17
                    longVal = br.ReadUInt32
                    intNumbers(bytValue) = longVal
                Next
                br.Close()
                fstr.Close()
            Else
                For bytValue = 0 To 17
                    intNumbers(bytValue) = 0
                Next
            End If
        End If
    End Sub

    Public Function GetNumber(ByVal index As Integer) As Long
        Return intNumbers(index) Xor Bamboozle
    End Function

    Public Function GetNumberAsDate(ByVal index As Integer) As Date
        Return NumberToDate(intNumbers(index) Xor Bamboozle)
    End Function

    Public Function GetBamboozledNumber(ByVal index As Integer) As Long
        Return intNumbers(index)
    End Function

    Public Shared Function BamboozleNumber(ByVal int As Integer) As Long
        Return int Xor Bamboozle
    End Function

    ''' <summary>
    ''' Ten digits are enough for any unsigned 32-bit stored value.
    ''' </summary>
    Public Function GetBamboozledNumberAsString(ByVal index As Integer) As String
        Return Format(intNumbers(index), "0000000000")
    End Function

    Private Sub SetNumber(ByVal index As Integer, ByVal value As Long)
        intNumbers(index) = value Xor Bamboozle
    End Sub

    ''' <summary>
    ''' Without Mechanic, the file is always beside the executable. With Mechanic, a configured
    ''' directory must contain NUMBERS.MCH, otherwise an error is shown and an empty string is
    ''' returned. With no configured directory, the search tries C:\MECH.BAT, then every .bat file
    ''' in the root of C:, then the executable's folder. It returns empty if all of them fail.
    ''' </summary>
    Private Function FindNumbersFileLocation() As String
        If Not boolUsingMechanic Then
            ' Version 2
            Return Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "NUMBERS.MCH")
        Else
            Dim intDrive As Integer = 1
            Dim strMechDir As String = String.Empty
            Dim strMechLoc As String = String.Empty
            If strMechanicAppDirectory <> String.Empty Then
                If File.Exists(Path.Combine(strMechanicAppDirectory, "NUMBERS.MCH")) Then
                    Return Path.Combine(strMechanicAppDirectory, "NUMBERS.MCH")
                Else
                    MessageBox.Show("Unable to locate Mechanic Authorisation file in '" + strMechanicAppDirectory + "'. Check your settings for Mechanic locations.", "Authorisation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return String.Empty
                End If
            Else
                If File.Exists("C:\MECH.BAT") Then
                    strMechLoc = ExtractMechLocation("C:\MECH.BAT")
                End If
                If strMechLoc = String.Empty Then
                    For Each strFile As String In Directory.GetFiles("C:\", "*.bat", SearchOption.TopDirectoryOnly)
                        strMechLoc = ExtractMechLocation(strFile)
                        If strMechLoc <> String.Empty Then Exit For
                    Next
                End If
                If strMechLoc = String.Empty Then
                    ' Last ditch attempt. 
                    ' Look locally (i.e. in app execution dir)
                    strMechDir = Path.GetDirectoryName(Application.ExecutablePath)
                    strMechLoc = Path.Combine(strMechDir, "NUMBERS.MCH")
                    If Not File.Exists(strMechLoc) Then
                        strMechLoc = String.Empty
                    End If
                End If
                Return strMechLoc
            End If
        End If
    End Function


    ''' <summary>
    ''' Only files containing MECHANIC in upper case are parsed. The path is taken from the first
    ''' non-REM line containing SET MCH$PROGRAM whose folder holds NUMBERS.MCH, so SET
    ''' MCH$PROGRAM=D:\MECH gives D:\MECH\NUMBERS.MCH. Lines are upper-cased, and a matching line
    ''' without an equals sign makes Split(...)(1) throw.
    ''' </summary>
    Public Shared Function ExtractMechLocation(ByVal strFile As String) As String
        If File.ReadAllText(strFile).IndexOf("MECHANIC") >= 0 Then
            Dim strMechLoc As String
            For Each strLine As String In File.ReadAllLines(strFile)
                Dim strLineTrimmed As String = strLine.Trim.ToUpper
                If strLineTrimmed.Length > 3 Then
                    If strLineTrimmed.Substring(0, 3) <> "REM" Then
                        If strLineTrimmed.IndexOf("SET MCH$PROGRAM") >= 0 Then
                            Dim strLocalPath As String = strLineTrimmed.Split("=")(1)
                            strMechLoc = Path.Combine(strLocalPath, "NUMBERS.MCH")
                            If File.Exists(strMechLoc) Then Return strMechLoc
                            strMechLoc = String.Empty
                        End If
                    End If
                End If
            Next
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Weights each digit by its position and maps the total mod 26 to a capital letter, where Val
    ''' gives 0 for a non-digit. For "123", 1*1 + 2*2 + 3*3 = 14, and 65 + 14 gives the letter O.
    ''' </summary>
    Public Shared Function GetHash(ByVal inNumber As String) As Char
        Dim TotalTotal As Integer = 0
        Dim lngLoop As Integer = 0
        For lngLoop = 0 To (inNumber.Length - 1)
            TotalTotal = TotalTotal + (Val(inNumber.Chars(lngLoop)) * (lngLoop + 1))
        Next

        Return Convert.ToChar((TotalTotal Mod 26) + 65)
    End Function

    Public Shared Function NumberToDate(ByVal intNumber As Long) As Date
        ' A stored raw value of zero arrives here as the constant itself and is treated as an
        ' already-expired date.
        If intNumber = Bamboozle Then Return Date.MinValue.AddDays(1)

        Dim intDay As Integer
        Dim intMonth As Integer
        Dim intYear As Integer
        Dim intWordValue As Integer
        Dim strWord1 As String
        Dim strWord2 As String

#Disable Warning BC42016 ' Implicit conversion from 'Long' to 'Integer'.
        strWord1 = MKL(intNumber)
#Enable Warning BC42016 ' Implicit conversion from 'Long' to 'Integer'.
        ' The 16-bit value is built from the character codes of the MKL result: the second
        ' character times 256 plus the first.
        intWordValue = Asc(Mid(strWord1, 2, 1))
        intWordValue = intWordValue * 256
#Disable Warning BC42016 ' Implicit conversion from 'Long' to 'Integer'.
        strWord2 = MKL(intNumber)
#Enable Warning BC42016 ' Implicit conversion from 'Long' to 'Integer'.
        intWordValue = intWordValue + Asc(Mid(strWord2, 1, 1))

        If intWordValue = 0 Then
            Return Date.MinValue
        End If

        ' The bits are packed as day in bits 0 to 4, month in bits 5 to 8, and the year offset
        ' from 1980 above them. For example, 1057 = 2*512 + 32 + 1 splits into day 1, month 1 and
        ' year offset 2.
        intDay = intWordValue And 31
        intMonth = (intWordValue \ 32) Mod 16
        intYear = (intWordValue \ 512) + 1980

        Try
            ' The text is built day first and parsed by CDate using the current culture. Any parse
            ' failure, such as month 0 or day 31 of a short month, returns Date.MinValue.
            Return CDate(Right$("00" & (intDay.ToString.Trim), 2) & "/" & Right$("00" & (intMonth.ToString.Trim), 2) & "/" & Right$("00" & (intYear.ToString.Trim), 4))
        Catch ex As Exception
            Return Date.MinValue
        End Try

    End Function

    ''' <summary>
    ''' A registry value that is missing, or a key that is missing, both read as 0 and start a new
    ''' trial. Otherwise the value is days since 1 January of year 1. Days 0 to 16 are authorised,
    ''' 17 to 30 give a warning, and more than 30 are expired.
    ''' </summary>
    Public Function CheckTrialPeriod() As TrialAuthorityCodes
        Dim intLastTrialStart As Integer = Registry.GetValue(OBFISCATION_KEY_NAME, OBFISCATION_VALUE_NAME, 0)
        If intLastTrialStart = 0 Then
            ' No Trial Start Date exists - Set it for today and move on
            SetTrialDate()
            Return TrialAuthorityCodes.AUTHORISED
        Else
            intLastTrialStart = intLastTrialStart Xor Bamboozle
            dateTrialStart = New Date(1, 1, 1).AddDays(intLastTrialStart)

            Dim intDaysElapsed As Integer = DateDiff(DateInterval.Day, dateTrialStart, Date.Today)

            If intDaysElapsed <= 30 Then
                If intDaysElapsed > 16 Then
                    Return TrialAuthorityCodes.IN_WARNING_PERIOD
                Else
                    Return TrialAuthorityCodes.AUTHORISED
                End If
            Else
                Return TrialAuthorityCodes.NOT_AUTHORISED
            End If
        End If
    End Function

    Public Sub SetTrialDate()
        ' DateDiff counts day boundaries from the year-1 origin, so the value matches the decoding
        ' in CheckTrialPeriod.
        Dim intDaysElapsed As Integer = DateDiff(DateInterval.Day, New Date(1, 1, 1), Date.Now)
        intDaysElapsed = intDaysElapsed Xor Bamboozle
        Registry.SetValue(OBFISCATION_KEY_NAME, OBFISCATION_VALUE_NAME, intDaysElapsed)
        dateTrialStart = Date.Now
    End Sub

    ''' <summary>
    ''' Options 1 to 32 are bits of number 2 and options 33 to 64 are bits of number 3, with option
    ''' n using bit n-1. Option 20 tests 2^19 = 524288 in number 2.
    ''' </summary>
    Public Function GetOption(ByVal intOption As Integer) As Boolean
        Dim intBit As Integer
        Dim longValue As Long

        longValue = GetNumber(2)
        If intOption > 32 Then
            intOption = intOption - 32
            longValue = GetNumber(3)
        End If

        intBit = 2 ^ (intOption - 1)
        Return (longValue And intBit) <> 0

    End Function


    Public Shared Sub SetLastRun()
        Dim intNow As Integer = DateDiff(DateInterval.Day, New Date(1, 1, 1), Date.Now)
        intNow = intNow Xor Bamboozle2
        Registry.SetValue(OBFISCATION_KEY_NAME, DATE_CHECK_NAME, intNow)
    End Sub

    ''' <summary>
    ''' Only positive stored values are un-XORed. A missing value reads as 0 and gives 1 January of
    ''' year 1.
    ''' </summary>
    Public Shared Function GetLastRun() As Date
        Dim intNow As Integer = Registry.GetValue(OBFISCATION_KEY_NAME, DATE_CHECK_NAME, 0)
        If intNow > 0 Then
            intNow = intNow Xor Bamboozle2
        End If
        Return New Date(1, 1, 1).AddDays(intNow)
    End Function


End Class
