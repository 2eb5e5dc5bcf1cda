Option Strict On
Imports System.Runtime.InteropServices

Namespace WinUsbDemo
''' <summary>
''' Constants and structures of the Windows device-management, file and WinUSB functions that
''' DeviceManagement and WinUsbDevice call. The function declarations stand in NativeMethods.vb.
''' </summary>
Friend Module DeviceManagementDefinitions
    'デバイス通知 (dbt.h)
    Friend Const WM_DEVICECHANGE As Int32 = &H219
    ''' <summary>
    ''' Both arrive as the wParam of WM_DEVICECHANGE, whose lParam then points to a broadcast header
    ''' with the device type as its second Int32.
    ''' </summary>
    Friend Const DBT_DEVICEARRIVAL As Int32 = &H8000
    Friend Const DBT_DEVICEREMOVECOMPLETE As Int32 = &H8004
    Friend Const DBT_DEVTYP_DEVICEINTERFACE As Int32 = 5
    ''' <summary>
    ''' Flag for RegisterDeviceNotification saying the recipient handle is a window, which then gets
    ''' WM_DEVICECHANGE messages.
    ''' </summary>
    Friend Const DEVICE_NOTIFY_WINDOW_HANDLE As Int32 = 0

    'SetupDiGetClassDevs (setupapi.h)
    Friend Const DIGCF_PRESENT As Int32 = 2
    ''' <summary>
    ''' Or-ed with DIGCF_PRESENT, giving &amp;H12, so only present devices that expose the given
    ''' interface class GUID are listed.
    ''' </summary>
    Friend Const DIGCF_DEVICEINTERFACE As Int32 = &H10

    'CreateFile (winnt.h, winbase.h)
    Friend Const GENERIC_READ As UInt32 = &H80000000UI
    Friend Const GENERIC_WRITE As UInt32 = &H40000000UI
    Friend Const FILE_SHARE_READ As UInt32 = 1
    Friend Const FILE_SHARE_WRITE As UInt32 = 2
    Friend Const OPEN_EXISTING As UInt32 = 3
    Friend Const FILE_ATTRIBUTE_NORMAL As UInt32 = &H80
    ''' <summary>
    ''' Same bits as GENERIC_WRITE, but it is passed in dwFlagsAndAttributes rather than the access
    ''' mask; WinUSB requires a handle opened for overlapped I/O.
    ''' </summary>
    Friend Const FILE_FLAG_OVERLAPPED As UInt32 = &H40000000

    ''' <summary>dbcc_name (WCHAR) begins after size, type, reserved and the class GUID.</summary>
    Friend Const DEV_BROADCAST_DEVICEINTERFACE_NAME_OFFSET As Int32 = 28

    <StructLayout(LayoutKind.Sequential)> _
    Friend Structure DEV_BROADCAST_DEVICEINTERFACE
        Friend dbcc_size As Int32
        Friend dbcc_devicetype As Int32
        Friend dbcc_reserved As Int32
        Friend dbcc_classguid As Guid
        ''' <summary>
        ''' Holds only the first UTF-16 unit of the variable-length path; the rest follows in
        ''' memory, so the name is read at offset 28 (4 + 4 + 4 + 16).
        ''' </summary>
        Friend dbcc_name As Int16
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Friend Structure SP_DEVICE_INTERFACE_DATA
        Friend cbSize As Int32
        Friend InterfaceClassGuid As Guid
        Friend Flags As Int32
        ''' <summary>
        ''' IntPtr makes the structure 28 bytes in a 32-bit process and 32 in a 64-bit one; cbSize
        ''' must equal Marshal.SizeOf of it before enumeration.
        ''' </summary>
        Friend Reserved As IntPtr
    End Structure

    'WinUSB (winusbio.h, usb100.h)
    Friend Enum USBD_PIPE_TYPE As Int32
        UsbdPipeTypeControl = 0
        UsbdPipeTypeIsochronous = 1
        UsbdPipeTypeBulk = 2
        UsbdPipeTypeInterrupt = 3
    End Enum

    <StructLayout(LayoutKind.Sequential)> _
    Friend Structure USB_INTERFACE_DESCRIPTOR
        Friend bLength As Byte
        Friend bDescriptorType As Byte
        Friend bInterfaceNumber As Byte
        Friend bAlternateSetting As Byte
        Friend bNumEndpoints As Byte
        Friend bInterfaceClass As Byte
        Friend bInterfaceSubClass As Byte
        Friend bInterfaceProtocol As Byte
        Friend iInterface As Byte
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Friend Structure WINUSB_PIPE_INFORMATION
        Friend PipeType As USBD_PIPE_TYPE
        Friend PipeId As Byte
        Friend MaximumPacketSize As UShort
        Friend Interval As Byte
    End Structure
End Module
End Namespace
