''' <summary>
''' Shared constants for the program: Btrieve operation codes and reader modes, data file names,
''' display strings and numeric identifiers. It also has a lookup that turns a 1-based index into
''' one of the inexact-date labels.
''' </summary>
Friend Module Constants

    ' ----------------------------------------------------------------------------'
    ' Btrieve operation codes
    ' ----------------------------------------------------------------------------'
    Enum BTR_OP_CODES
        OPEN = 0
        CLOSE = 1
        INSERT = 2
        UPDATE = 3
        DELETE = 4
        GETEQUAL = 5
        GETNEXT = 6
        GETPREVIOUS = 7
        GETGREATER = 8
        GETGREATEROREQUAL = 9
        GETLESSTHAN = 10
        GETLESSTHANOREQUALTO = 11
        GETFIRST = 12
        GETLAST = 13
        CREATE = 14
        STAT = 15
        STEP_NEXT = 24
        BSTOP = 25
        VERSION = 26
        UNLOCK = 27
        RESET = 28
        STEP_FIRST = 33
        LOCK = 100
    End Enum

    ' ----------------------------------------------------------------------------'
    ' Btrieve Reader Open Mode Enum
    ' ----------------------------------------------------------------------------'
    Enum ReadMode
        KEY_LOOKUP = 0
        GET_FIRST = 1
    End Enum

    Public Const CUSTOMER_DF As String = "CUSTOMER.MEC"
    Public Const VEHICLE_DF As String = "VEHICLE.MEC"
    Public Const NUMBERS_MCH As String = "NUMBERS.MCH"

    ''' <summary>
    ''' Each month takes three characters, so month n starts at index (n - 1) * 3; March starts at
    ''' 6.
    ''' </summary>
    Public Const cMonths As String = "JANFEBMARAPRMAYJUNJULAUGSEPOCTNOVDEC"
    Public Const RWC_ALL As String = "(All)"
    Public Const THUMBNAIL_DATA As Integer = 20507
    Public Const BASE_THUMBNAIL_WIDTH As Integer = 200
    Public Const OVERNET_PROPERTY_ID As Integer = 16112
    Public Const PDF_HELP_FILE_NAME As String = "Road Worthy Photo Management System.pdf"

    Public Const UNASSIGNED As String = "{Unassigned}"
    Public Const ACCESS_ACCESS As String = "<ACCESS_DATABASE_PASSWORD>"

    ''' <summary>
    ''' Holds 20 labels separated by "|". It is declared without a type, so it is an Object holding
    ''' a String.
    ''' </summary>
    Public cInexactDates = "N/A|ASAP|Recommend|Required|Urgent|Unpaid|Paid|DATE 8|DATE 9|DATE 10|DATE 11|DATE 12|" & _
                           "DATE 13|DATE 14|DATE 15|DATE 16|DATE 17|DATE 18|DATE 19|DATE 20"

    Public Function GetInexactDate(ByVal index) As String
        Dim arr(19) As String
        arr = Split(cInexactDates, "|")
        ' Index is 1-based: 1 returns "N/A" and 20 returns "DATE 20", while 0 or anything above 20
        ' throws IndexOutOfRangeException. The array sized above is replaced by the one Split
        ' returns.
        Return arr(index - 1)
    End Function

End Module
