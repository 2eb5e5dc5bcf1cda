Option Strict On
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

Namespace WinUsbDemo
''' <summary>
''' The Windows functions that DeviceManagement and WinUsbDevice call. Off Windows the build
''' compiles stubs/ in place of this file.
''' </summary>
Friend Module NativeMethods
    ''' <summary>
    ''' Passing the GUID ByRef hands Windows a pointer to it. The result is a device information set
    ''' handle, INVALID_HANDLE_VALUE on failure, which must later be passed to
    ''' SetupDiDestroyDeviceInfoList.
    ''' </summary>
    <DllImport("setupapi.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="SetupDiGetClassDevsW")> _
    Friend Function SetupDiGetClassDevs(ByRef ClassGuid As Guid, ByVal Enumerator As IntPtr, ByVal hwndParent As IntPtr, ByVal Flags As Int32) As IntPtr
    End Function

    ''' <summary>
    ''' Called with MemberIndex 0, 1, 2 and so on until it returns False; SetLastError lets the
    ''' caller tell the end of the list from an error through Marshal.GetLastWin32Error.
    ''' </summary>
    <DllImport("setupapi.dll", SetLastError:=True)> _
    Friend Function SetupDiEnumDeviceInterfaces(ByVal DeviceInfoSet As IntPtr, ByVal DeviceInfoData As IntPtr, ByRef InterfaceClassGuid As Guid, ByVal MemberIndex As Int32, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Boolean
    End Function

    ''' <summary>
    ''' Used in two calls. The first passes a null buffer and size 0 to learn RequiredSize; the
    ''' second passes a buffer of that size with its leading cbSize set, and the path starts 4 bytes
    ''' in.
    ''' </summary>
    <DllImport("setupapi.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="SetupDiGetDeviceInterfaceDetailW")> _
    Friend Function SetupDiGetDeviceInterfaceDetail(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, ByVal DeviceInterfaceDetailData As IntPtr, ByVal DeviceInterfaceDetailDataSize As Int32, ByRef RequiredSize As Int32, ByVal DeviceInfoData As IntPtr) As Boolean
    End Function

    <DllImport("setupapi.dll", SetLastError:=True)> _
    Friend Function SetupDiDestroyDeviceInfoList(ByVal DeviceInfoSet As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="RegisterDeviceNotificationW")> _
    Friend Function RegisterDeviceNotification(ByVal hRecipient As IntPtr, ByVal NotificationFilter As IntPtr, ByVal Flags As Int32) As IntPtr
    End Function

    <DllImport("user32.dll", SetLastError:=True)> _
    Friend Function UnregisterDeviceNotification(ByVal Handle As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Returning SafeFileHandle means a failed open gives a handle whose IsInvalid is True instead
    ''' of throwing, and the handle is closed when the SafeFileHandle is disposed.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True, CharSet:=CharSet.Unicode, EntryPoint:="CreateFileW")> _
    Friend Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As UInt32, ByVal dwShareMode As UInt32, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As UInt32, ByVal dwFlagsAndAttributes As UInt32, ByVal hTemplateFile As IntPtr) As SafeFileHandle
    End Function

    ''' <summary>
    ''' The interface handle it returns covers the device's first interface. It must be freed with
    ''' WinUsb_Free before the file handle is closed, the order CloseDeviceHandle keeps.
    ''' </summary>
    <DllImport("winusb.dll", SetLastError:=True)> _
    Friend Function WinUsb_Initialize(ByVal DeviceHandle As SafeFileHandle, ByRef InterfaceHandle As IntPtr) As Boolean
    End Function

    <DllImport("winusb.dll", SetLastError:=True)> _
    Friend Function WinUsb_QueryInterfaceSettings(ByVal InterfaceHandle As IntPtr, ByVal AlternateInterfaceNumber As Byte, ByRef UsbAltInterfaceDescriptor As USB_INTERFACE_DESCRIPTOR) As Boolean
    End Function

    ''' <summary>
    ''' PipeIndex runs from 0 to bNumEndpoints - 1; it is an index, not the endpoint address
    ''' returned in PipeId.
    ''' </summary>
    <DllImport("winusb.dll", SetLastError:=True)> _
    Friend Function WinUsb_QueryPipe(ByVal InterfaceHandle As IntPtr, ByVal AlternateInterfaceNumber As Byte, ByVal PipeIndex As Byte, ByRef PipeInformation As WINUSB_PIPE_INFORMATION) As Boolean
    End Function

    ''' <summary>
    ''' With Overlapped set to IntPtr.Zero the call is synchronous and returns once the transfer
    ''' ends; only the first BufferLength bytes of Buffer are sent.
    ''' </summary>
    <DllImport("winusb.dll", SetLastError:=True)> _
    Friend Function WinUsb_WritePipe(ByVal InterfaceHandle As IntPtr, ByVal PipeID As Byte, ByVal Buffer() As Byte, ByVal BufferLength As UInt32, ByRef LengthTransferred As UInt32, ByVal Overlapped As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' &lt;Out&gt; marks the array as filled by the call, so the received bytes reach the caller's
    ''' managed array.
    ''' </summary>
    <DllImport("winusb.dll", SetLastError:=True)> _
    Friend Function WinUsb_ReadPipe(ByVal InterfaceHandle As IntPtr, ByVal PipeID As Byte, <[Out]()> ByVal Buffer() As Byte, ByVal BufferLength As UInt32, ByRef LengthTransferred As UInt32, ByVal Overlapped As IntPtr) As Boolean
    End Function

    <DllImport("winusb.dll", SetLastError:=True)> _
    Friend Function WinUsb_Free(ByVal InterfaceHandle As IntPtr) As Boolean
    End Function
End Module
End Namespace
