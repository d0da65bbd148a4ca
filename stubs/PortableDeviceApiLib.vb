' Stand-in for the Windows Portable Devices COM library (PortableDeviceApiLib), which exists only
' on Windows. It holds just the members that MechRW calls. This host gives no access to MTP
' devices, so the device manager reports none attached and no device can be opened.
Namespace PortableDeviceApiLib

    Public Interface PortableDeviceManager
        Sub RefreshDeviceList()
        Sub GetDevices(ByRef pPnPDeviceIDs As String, ByRef pcPnPDeviceIDs As UInteger)
    End Interface

    Public Class PortableDeviceManagerClass
        Implements PortableDeviceManager

        Private ReadOnly lstDeviceIDs As New List(Of String)

        Public Sub RefreshDeviceList() Implements PortableDeviceManager.RefreshDeviceList
            lstDeviceIDs.Clear()
        End Sub

        ''' <summary>
        ''' Sets the count to the number of devices, and writes the first ID when asked for one.
        ''' </summary>
        Public Sub GetDevices(ByRef pPnPDeviceIDs As String, ByRef pcPnPDeviceIDs As UInteger) Implements PortableDeviceManager.GetDevices
            If pcPnPDeviceIDs > 0 And lstDeviceIDs.Count > 0 Then pPnPDeviceIDs = lstDeviceIDs(0)
            pcPnPDeviceIDs = CUInt(lstDeviceIDs.Count)
        End Sub
    End Class

    Public Class PortableDeviceClass
        Public Sub Open(ByVal pszPnPDeviceID As String)
            Throw New Runtime.InteropServices.COMException("Portable device '" & pszPnPDeviceID & "' is not attached.")
        End Sub

        Public Sub Content(ByRef ppContent As IPortableDeviceContent)
            Throw New Runtime.InteropServices.COMException("No portable device is open.")
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Interface IPortableDeviceContent
        Sub EnumObjects(ByVal dwFlags As UInteger, ByVal pszParentObjectID As String, ByVal pFilter As Object, ByRef ppEnum As IEnumPortableDeviceObjectIDs)
    End Interface

    Public Interface IEnumPortableDeviceObjectIDs
        Sub [Next](ByVal cObjects As UInteger, ByRef pObjIDs As String, ByRef pcFetched As UInteger)
    End Interface

End Namespace
