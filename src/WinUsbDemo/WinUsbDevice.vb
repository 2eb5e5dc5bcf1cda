Option Strict On
Imports Microsoft.Win32.SafeHandles

Namespace WinUsbDemo
''' <summary>
''' Opens the device through WinUSB and does its bulk transfers.
''' </summary>
Friend NotInheritable Class WinUsbDevice

    Friend Structure DeviceInfo
        Friend deviceHandle As SafeFileHandle
        Friend winUsbHandle As IntPtr
        Friend bulkInPipe As Byte
        Friend bulkOutPipe As Byte
    End Structure

    Friend myDevInfo As New DeviceInfo()

    ''' <summary>
    ''' Opens the device for overlapped reads and writes. True when the handle is valid.
    ''' </summary>
    Friend Function GetDeviceHandle(ByVal devicePathName As String) As Boolean

        myDevInfo.deviceHandle = CreateFile(devicePathName, GENERIC_WRITE Or GENERIC_READ, FILE_SHARE_READ Or FILE_SHARE_WRITE, IntPtr.Zero, OPEN_EXISTING, FILE_ATTRIBUTE_NORMAL Or FILE_FLAG_OVERLAPPED, IntPtr.Zero)

        Return Not myDevInfo.deviceHandle.IsInvalid

    End Function

    ''' <summary>
    ''' Gets the WinUSB handle and notes the bulk IN and bulk OUT pipes of the first interface.
    ''' </summary>
    Friend Function InitializeDevice() As Boolean

        Dim ifaceDescriptor As New USB_INTERFACE_DESCRIPTOR()
        Dim pipeInfo As New WINUSB_PIPE_INFORMATION()

        If Not WinUsb_Initialize(myDevInfo.deviceHandle, myDevInfo.winUsbHandle) Then Return False

        If Not WinUsb_QueryInterfaceSettings(myDevInfo.winUsbHandle, 0, ifaceDescriptor) Then Return False

        For i As Int32 = 0 To ifaceDescriptor.bNumEndpoints - 1
            WinUsb_QueryPipe(myDevInfo.winUsbHandle, 0, Convert.ToByte(i), pipeInfo)

            If pipeInfo.PipeType = USBD_PIPE_TYPE.UsbdPipeTypeBulk Then
                ' Bit 7 of the endpoint address marks an IN endpoint.
                If (pipeInfo.PipeId And &H80) <> 0 Then
                    myDevInfo.bulkInPipe = pipeInfo.PipeId
                Else
                    myDevInfo.bulkOutPipe = pipeInfo.PipeId
                End If
            End If
        Next

        Return True

    End Function

    Friend Function SendViaBulkTransfer(ByRef buffer() As Byte, ByVal bytesToSend As UInt32) As Boolean

        Dim bytesSent As UInt32

        Return WinUsb_WritePipe(myDevInfo.winUsbHandle, myDevInfo.bulkOutPipe, buffer, bytesToSend, bytesSent, IntPtr.Zero)

    End Function

    ''' <summary>
    ''' Reads up to bufferLength bytes from the pipe. The buffer handed back holds only the bytes
    ''' transferred.
    ''' </summary>
    Friend Sub ReadViaBulkTransfer(ByVal pipeID As Byte, ByVal bufferLength As UInt32, ByRef buffer() As Byte, ByRef lengthTransferred As UInt32, ByRef success As Boolean)

        buffer = New Byte(Convert.ToInt32(bufferLength) - 1) {}

        success = WinUsb_ReadPipe(myDevInfo.winUsbHandle, pipeID, buffer, bufferLength, lengthTransferred, IntPtr.Zero)

        If success Then Array.Resize(buffer, Convert.ToInt32(lengthTransferred))

    End Sub

    ''' <summary>
    ''' Frees the WinUSB handle and closes the device handle, where they are open.
    ''' </summary>
    Friend Sub CloseDeviceHandle()

        If myDevInfo.winUsbHandle <> IntPtr.Zero Then WinUsb_Free(myDevInfo.winUsbHandle)
        myDevInfo.winUsbHandle = IntPtr.Zero

        If myDevInfo.deviceHandle IsNot Nothing AndAlso Not myDevInfo.deviceHandle.IsInvalid Then myDevInfo.deviceHandle.Close()

    End Sub

    Friend Function IsWindowsXpOrLater() As Boolean

        Return Environment.OSVersion.Version >= New Version(5, 1)

    End Function

End Class
End Namespace
