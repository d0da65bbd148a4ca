#Region "Imports"

Imports PortableDeviceApiLib
Imports PortableDeviceTypesLib
Imports System.Runtime.InteropServices

#End Region

''' <summary>
''' Refresh appends devices, so entries already in the list stay.
''' </summary>
Public Class PortableDeviceCollection : Inherits List(Of PortableDevice)

#Region "Fields"

    Private ReadOnly _deviceManager As PortableDeviceManager

#End Region

#Region "Constructor"

    ''' <summary>
    ''' One manager serves every Refresh call of this collection.
    ''' </summary>
    Public Sub New()
        ' Create a new manager instance
        Me._deviceManager = New PortableDeviceManagerClass()
    End Sub

#End Region

#Region "Methods"

    Public Sub Refresh()
        ' Get a list of all portable devices connected to the PC
        Me._deviceManager.RefreshDeviceList()
        Dim DeviceID As String
        Dim count As Integer
        ' One element exists so that the first call has an element to pass by reference.
        Dim PnPDeviceIDs(0) As String

        PnPDeviceIDs(0) = String.Empty
        count = 1

        ' Getting the count of devices is required by the manager.  If we passed in
        ' NULL for pPnPDeviceIDs, then it gets the count only.
        Me._deviceManager.GetDevices(PnPDeviceIDs(0), count)
        ' With no devices the list is left as it was.
        If count = 0 Then Exit Sub
        ' To actually retrieve the IDs of the devices we must first allocate a
        ' buffer of the proper size.  To do so, we use the count value
        ' set by the call above.

        ' Allocate buffer for device IDs
        ReDim PnPDeviceIDs(count - 1)
        ' The buffer was sized from the count reported by the first call.
        Me._deviceManager.GetDevices(PnPDeviceIDs(0), count)

        ' Display the devices
        For Each deviceID In PnPDeviceIDs
            ' Note: Normally you would not add to the list here because it will be a different instance of this object that gets displayed.  This is just to demonstrate
            Me.Add(New PortableDevice(deviceID))
        Next
    End Sub

#End Region

End Class

''' <summary>
''' Common base for folders and files on a device, holding the Id and Name given at
''' construction.
''' </summary>
Public MustInherit Class PortableDeviceObject

#Region "Fields"

    Public Id As String
    Public Name As String

#End Region

#Region "Constructors"

    Public Sub New(ByVal inId As String, ByVal inName As String)
        '  Save the record Id
        Me.Id = inId

        ' Save the name
        Me.Name = inName
    End Sub

#End Region

End Class


Public Class PortableDeviceFolder : Inherits PortableDeviceObject

#Region "Fields"

    ''' <summary>
    ''' Files is an empty list after construction, not Nothing.
    ''' </summary>
    Public Files As List(Of PortableDeviceObject)

#End Region

#Region "Constructors"

    Public Sub New(ByVal inId As String, ByVal inName As String)
        ' Call the MyBase
        MyBase.New(inId, inName)

        ' Initialise properties
        Me.Files = New List(Of PortableDeviceObject)
    End Sub

#End Region

End Class

Public Class PortableDeviceFile : Inherits PortableDeviceObject

#Region "Constructors"

    Public Sub New(ByVal inId As String, ByVal inName As String)
        ' Call the MyBase
        MyBase.New(inId, inName)
    End Sub

#End Region

End Class
