' Stand-ins for two Windows hosts that Authorisation asks for this machine's identity: the
' Scripting.FileSystemObject (drive C:'s volume serial number) and WMI's winmgmts: service (the BIOS
' release date). Only the members called are here, and the values come from this machine: the
' serial from /etc/machine-id's first eight hex digits; the BIOS date from
' /sys/class/dmi/id/bios_date or, where there are no DMI tables, /etc/machine-id's modification date.
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Function GetAbsolutePathName(ByVal path As String) As String
            If path Like "[A-Za-z]:*" Then Return path
            Return IO.Path.GetFullPath(path)
        End Function

        Public Function GetDriveName(ByVal path As String) As String
            If path Like "[A-Za-z]:*" Then Return path.Substring(0, 2)
            Return String.Empty
        End Function

        Public Function GetDrive(ByVal driveSpec As String) As Drive
            Return New Drive
        End Function

    End Class

    ''' <summary>
    ''' This machine has one volume for every drive letter.
    ''' </summary>
    Public Class Drive

        Public ReadOnly Property SerialNumber() As Integer
            Get
                Return Convert.ToInt32(IO.File.ReadAllText("/etc/machine-id").Trim.Substring(0, 8), 16)
            End Get
        End Property

    End Class

End Namespace

Namespace MechRW

    ''' <summary>
    ''' Found before Microsoft.VisualBasic's GetObject by code in MechRW. A winmgmts: moniker gets
    ''' the WMI stand-in; any other goes to Visual Basic's own GetObject.
    ''' </summary>
    Public Module WindowsManagement

        Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
            If PathName IsNot Nothing AndAlso PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then
                Return New WmiService
            End If
            Return Interaction.GetObject(PathName, [Class])
        End Function

    End Module

    Public Class WmiService

        ''' <summary>
        ''' Answers Win32_BIOS with its ReleaseDate; no other class is kept here.
        ''' </summary>
        Public Function ExecQuery(ByVal strQuery As String) As List(Of Win32Bios)
            Dim lstItems As New List(Of Win32Bios)
            If strQuery.EndsWith("Win32_BIOS", StringComparison.OrdinalIgnoreCase) Then lstItems.Add(New Win32Bios)
            Return lstItems
        End Function

    End Class

    Public Class Win32Bios

        ''' <summary>
        ''' In WMI's form, yyyyMMddHHmmss.ffffff+zzz (minutes from UTC).
        ''' </summary>
        Public ReadOnly Property ReleaseDate() As String
            Get
                Dim dteRelease As Date
                Const DMI_BIOS_DATE As String = "/sys/class/dmi/id/bios_date"
                If IO.File.Exists(DMI_BIOS_DATE) Then
                    dteRelease = Date.ParseExact(IO.File.ReadAllText(DMI_BIOS_DATE).Trim, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
                Else
                    dteRelease = IO.File.GetLastWriteTimeUtc("/etc/machine-id")
                End If
                Return dteRelease.ToString("yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture) & ".000000+000"
            End Get
        End Property

    End Class

End Namespace
