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
    ''' The device's root folder.
    ''' </summary>
    Public Function GetContents() As PortableDeviceFolder
        Return New PortableDeviceFolder(Me._deviceId, Me._deviceId)
    End Function

End Class
