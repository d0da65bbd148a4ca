Option Strict Off
Option Explicit On

''' <summary>
''' Each MK function copies the raw bytes of a value into a fixed-length string, and the matching CV
''' function copies them back, so both sides must use the same byte count.
''' </summary>
Module modMechRW
  '
  ' Declarations
  '
  Private Declare Sub CopyMemoryMKD Lib "Kernel32" Alias "RtlMoveMemory" (ByVal hDest As String, ByRef hSource As Double, ByVal iBytes As Integer) ' MKD$(Value As Double)
  Private Declare Sub CopyMemoryCVD Lib "Kernel32" Alias "RtlMoveMemory" (ByRef hDest As Double, ByVal hSource As String, ByVal iBytes As Integer) ' CVD(Argument As String)
  '
  Private Declare Sub CopyMemoryMKS Lib "Kernel32" Alias "RtlMoveMemory" (ByVal hDest As String, ByRef hSource As Single, ByVal iBytes As Integer) ' MKS$(Value As Single)
  Private Declare Sub CopyMemoryCVS Lib "Kernel32" Alias "RtlMoveMemory" (ByRef hDest As Single, ByVal hSource As String, ByVal iBytes As Integer) ' CVS(Argument As String)
  '
  Private Declare Sub CopyMemoryMKL Lib "Kernel32" Alias "RtlMoveMemory" (ByVal hDest As String, ByRef hSource As Integer, ByVal iBytes As Integer) ' MKL$(Value As Long)
  Private Declare Sub CopyMemoryCVL Lib "Kernel32" Alias "RtlMoveMemory" (ByRef hDest As Integer, ByVal hSource As String, ByVal iBytes As Integer) ' CVL(Argument As String)
  '
  Private Declare Sub CopyMemoryMKI Lib "Kernel32" Alias "RtlMoveMemory" (ByVal hDest As String, ByRef hSource As Short, ByVal iBytes As Integer) ' MKI$(Value As Integer)
  Private Declare Sub CopyMemoryCVI Lib "Kernel32" Alias "RtlMoveMemory" (ByRef hDest As Short, ByVal hSource As String, ByVal iBytes As Integer) ' CVI(Argument As String)
  '
  Private Declare Sub CopyMemoryMKDt Lib "Kernel32" Alias "RtlMoveMemory" (ByVal hDest As String, ByRef hSource As Double, ByVal iBytes As Integer) ' MKDT$(Value As Date)
  Private Declare Sub CopyMemoryCVDt Lib "Kernel32" Alias "RtlMoveMemory" (ByRef hDest As Double, ByVal hSource As String, ByVal iBytes As Integer) ' CVDT(Argument As String)
  '
  Public gstrImagePath As String
  ' Convert Double to Binary String
  Function MKD(ByRef Value As Double) As String
    ' The target must already hold 8 characters because the copy writes 8 bytes into it.
    MKD = Space(8) ' Initialize target
    CopyMemoryMKD(MKD, Value, 8) ' Move data
  End Function
  ' Convert Binary String to Double
  Function CVD(ByRef Argument As String) As Double
    CVD = 0
    ' Size check
    If Len(Argument) <> 8 Then
      ' A wrong length gives NaN rather than 0, so a bad field can be told apart from a stored
      ' zero.
      CVD = System.Double.NaN
    Else
      CopyMemoryCVD(CVD, Argument, 8)
    End If
  End Function
  ' Convert Single to Binary String
  Function MKS(ByRef Value As Single) As String
    MKS = Space(4)
    CopyMemoryMKS(MKS, Value, 4)
  End Function
  ' Convert Binary String to Single
  Function CVS(ByRef Argument As String) As Single
    CVS = 0
    If Len(Argument) <> 4 Then
      CVS = System.Single.NaN
    Else
      CopyMemoryCVS(CVS, Argument, 4)
    End If
  End Function
  ' Convert Long to Binary String
  Function MKL(ByRef Value As Integer) As String
    MKL = Space(4)
    CopyMemoryMKL(MKL, Value, 4)
  End Function
  ' Convert Binary String to Long
  Function CVL(ByRef Argument As String) As Long
    Dim tmpvalue As Integer
    ' A 4-byte integer can never reach Int64.MinValue, so this value marks an argument of the
    ' wrong length.
    CVL = System.Int64.MinValue
    If Len(Argument) <> 4 Then Exit Function
    CopyMemoryCVL(tmpvalue, Argument, 4)
    CVL = tmpvalue
  End Function
  ' Convert Integer* to Binary String
  Function MKI(ByRef Value As Short) As String
    MKI = Space(2)
    CopyMemoryMKI(MKI, Value, 2)
  End Function
  ' Convert Binary String to Integer*
  Function CVI(ByRef Argument As String) As Integer
    Dim tmpvalue As Short
    ' Int32.MinValue lies outside the Short range, so it can only come from an argument of the
    ' wrong length.
    CVI = System.Int32.MinValue
    If Len(Argument) <> 2 Then Exit Function
    CopyMemoryCVI(tmpvalue, Argument, 2)
    CVI = tmpvalue
  End Function
  ' Convert Date to Binary String
  Function MKDt(ByRef Value As Double) As String
    MKDt = Space(8) ' Initialize target
    CopyMemoryMKDt(MKDt, Value, 8) ' Move data
  End Function
  ' Convert Binary String to Date
  Function CVDt(ByRef Argument As String) As Date
    Dim tmpvalue As Double
    ' A wrong length returns midnight of the default Date.
    CVDt = #12:00:00 AM#
    ' Size check
    If Len(Argument) <> 8 Then Exit Function
    CopyMemoryCVDt(tmpvalue, Argument, 8)
    ' Whole days count from the OLE Automation epoch and the fraction is the time of day, so 1.5
    ' is noon of the day after the epoch.
    CVDt = Date.FromOADate(tmpvalue)
  End Function
End Module
