' Stand-in for OpenNETCF.Desktop.Communication.RAPI, the desktop-to-device link over ActiveSync.
' There is no device here: the folder named by the environment variable MVA_DEVICE_FOLDER is the
' device's file system. With the variable unset, or naming no folder, no device is connected.
Namespace OpenNETCF.Desktop.Communication

    Public Class RAPI
        Implements IDisposable

        Private _connected As Boolean

        Private ReadOnly Property DeviceRoot() As String
            Get
                Return Environment.GetEnvironmentVariable("MVA_DEVICE_FOLDER")
            End Get
        End Property

        ''' <summary>True when a device is attached.</summary>
        Public ReadOnly Property DevicePresent() As Boolean
            Get
                Return DeviceRoot <> "" AndAlso System.IO.Directory.Exists(DeviceRoot)
            End Get
        End Property

        Public ReadOnly Property Connected() As Boolean
            Get
                Return _connected AndAlso DevicePresent
            End Get
        End Property

        Public Sub Connect()
            If Not DevicePresent Then Throw New RAPIException("No device is connected.")
            _connected = True
        End Sub

        Public Sub Disconnect()
            _connected = False
        End Sub

        ''' <summary>Copies a desktop file to a device path such as \My Documents\car.mva.</summary>
        Public Sub CopyFileToDevice(ByVal localFile As String, ByVal remoteFile As String, ByVal overwrite As Boolean)
            Dim target As String = DevicePath(remoteFile)
            System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(target))
            System.IO.File.Copy(localFile, target, overwrite)
        End Sub

        ''' <summary>Copies a device file to the desktop.</summary>
        Public Sub CopyFileFromDevice(ByVal localFile As String, ByVal remoteFile As String, ByVal overwrite As Boolean)
            System.IO.File.Copy(DevicePath(remoteFile), localFile, overwrite)
        End Sub

        Public Function DeviceFileExists(ByVal remoteFile As String) As Boolean
            Return Connected AndAlso System.IO.File.Exists(DevicePath(remoteFile))
        End Function

        Private Function DevicePath(ByVal remoteFile As String) As String
            If Not Connected Then Throw New RAPIException("Not connected to a device.")
            Return System.IO.Path.Combine(DeviceRoot, remoteFile.Replace("\"c, "/"c).TrimStart("/"c))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Disconnect()
        End Sub
    End Class

    Public Class RAPIException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
