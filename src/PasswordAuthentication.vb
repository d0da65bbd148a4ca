''' <summary>
''' Checks a six-digit set-up password and returns an empty string when it is accepted, or a short
''' reason when it is not.
''' </summary>
Public Class PasswordAuthentication

    ' Description: Checks a set-up password against today's date.
    Public Shared Function ValidatePassword(ByVal strPass As String) As String
        Dim intYear As Int16
        Dim intDiff As Int16
        Dim intDate As Int16

        ' Test for length
        If strPass.Length <> 6 Then
            Return "Invalid Length"
        End If

        ' Test for characters being 0-9
        For Each chGetChar In strPass
            If (chGetChar < "0" Or chGetChar > "9") Then
                Return "Invalid Character"
            End If
        Next chGetChar

        intYear = Convert.ToInt16(strPass.Substring(0, 4))
        intDiff = Convert.ToInt16(strPass.Substring(4, 2))
        intDate = Date.Today.Day
        ' Only the last two digits are tested: they must equal today's day plus 9, e.g. on the
        ' 15th they must be 24. The first four digits are parsed but not compared.
        If (intDate + 9) <> intDiff Then
            Return "Invalid Date"
        End If

        Return String.Empty

    End Function

End Class
