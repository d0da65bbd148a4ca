Imports PortableDeviceApiLib

''' <summary>
''' One Windows Portable Device, known by its PnP device ID. Connect before GetContents and
''' Disconnect afterwards.
''' </summary>
Public Class PortableDevice

    Private ReadOnly _device As New PortableDeviceClass
    Private ReadOnly _deviceId As String
    Private _isConnected As Boolean

    Public Sub New(ByVal deviceId As String)
        Me._deviceId = deviceId
    End Sub

    Public Sub Connect()
        If Me._isConnected Then Exit Sub
        Me._device.Open(Me._deviceId)
        Me._isConnected = True
    End Sub

    Public Sub Disconnect()
        If Not Me._isConnected Then Exit Sub
        Me._device.Close()
        Me._isConnected = False
    End Sub

    ''' <summary>
    ''' The device's root folder ("DEVICE" in Windows Portable Devices) with the objects directly in it.
    ''' </summary>
    Public Function GetContents() As PortableDeviceFolder
        Dim objRoot As New PortableDeviceFolder("DEVICE", "DEVICE")
        Dim objContent As IPortableDeviceContent = Nothing
        Dim objObjectIds As IEnumPortableDeviceObjectIDs = Nothing
        Dim strObjectId As String = Nothing
        Dim intFetched As UInteger = 0

        Me._device.Content(objContent)
        objContent.EnumObjects(0, objRoot.Id, Nothing, objObjectIds)
        objObjectIds.Next(1, strObjectId, intFetched)
        Do While intFetched > 0
            objRoot.Files.Add(New PortableDeviceFile(strObjectId, strObjectId))
            objObjectIds.Next(1, strObjectId, intFetched)
        Loop
        Return objRoot
    End Function

End Class
