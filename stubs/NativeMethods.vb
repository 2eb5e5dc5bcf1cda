Option Strict On
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

Namespace WinUsbDemo
''' <summary>
''' Stand-in for the setupapi, user32, kernel32 and winusb functions of src/WinUsbDemo/NativeMethods.vb,
''' compiled in its place off Windows: the same names and signatures, over SimulatedBoard.
''' </summary>
Friend Module NativeMethods
    Private Const BulkInPipe As Byte = &H81
    Private Const BulkOutPipe As Byte = &H1

    Private ReadOnly handleLock As New Object
    Private lastHandle As Int64 = &H1000
    ''' <summary>The device paths of each device information set, by its handle.</summary>
    Private ReadOnly deviceInfoSets As New Dictionary(Of IntPtr, List(Of String))
    Friend ReadOnly OpenWinUsbHandles As New HashSet(Of IntPtr)

    Private Function NewHandle() As IntPtr
        SyncLock handleLock
            lastHandle += 1
            Return New IntPtr(lastHandle)
        End SyncLock
    End Function

    Friend Function SetupDiGetClassDevs(ByRef ClassGuid As Guid, ByVal Enumerator As IntPtr, ByVal hwndParent As IntPtr, ByVal Flags As Int32) As IntPtr
        Dim paths As New List(Of String)
        If SimulatedBoard.Attached AndAlso ClassGuid = SimulatedBoard.InterfaceGuid Then paths.Add(SimulatedBoard.DevicePathName)
        Dim deviceInfoSet As IntPtr = NewHandle()
        SyncLock handleLock
            deviceInfoSets(deviceInfoSet) = paths
        End SyncLock
        Return deviceInfoSet
    End Function

    ''' <summary>
    ''' The cbSize of DeviceInterfaceData is never checked here, while Windows fails the call when
    ''' it is wrong. Also, False at the end of the list sets no last error, where Windows sets
    ''' ERROR_NO_MORE_ITEMS.
    ''' </summary>
    Friend Function SetupDiEnumDeviceInterfaces(ByVal DeviceInfoSet As IntPtr, ByVal DeviceInfoData As IntPtr, ByRef InterfaceClassGuid As Guid, ByVal MemberIndex As Int32, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA) As Boolean
        SyncLock handleLock
            If Not deviceInfoSets.ContainsKey(DeviceInfoSet) OrElse MemberIndex >= deviceInfoSets(DeviceInfoSet).Count Then Return False
        End SyncLock
        DeviceInterfaceData.InterfaceClassGuid = InterfaceClassGuid
        DeviceInterfaceData.Reserved = New IntPtr(MemberIndex)
        Return True
    End Function

    ''' <summary>
    ''' Writes the path name after the 4-byte cbSize, as SP_DEVICE_INTERFACE_DETAIL_DATA holds it.
    ''' </summary>
    Friend Function SetupDiGetDeviceInterfaceDetail(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInterfaceData As SP_DEVICE_INTERFACE_DATA, ByVal DeviceInterfaceDetailData As IntPtr, ByVal DeviceInterfaceDetailDataSize As Int32, ByRef RequiredSize As Int32, ByVal DeviceInfoData As IntPtr) As Boolean
        Dim path As String
        SyncLock handleLock
            path = deviceInfoSets(DeviceInfoSet)(DeviceInterfaceData.Reserved.ToInt32)
        End SyncLock
        Dim pathBytes() As Byte = Text.Encoding.Unicode.GetBytes(path & ChrW(0))
        RequiredSize = 4 + pathBytes.Length
        If DeviceInterfaceDetailData = IntPtr.Zero OrElse DeviceInterfaceDetailDataSize < RequiredSize Then Return False
        Marshal.Copy(pathBytes, 0, New IntPtr(DeviceInterfaceDetailData.ToInt64 + 4), pathBytes.Length)
        Return True
    End Function

    Friend Function SetupDiDestroyDeviceInfoList(ByVal DeviceInfoSet As IntPtr) As Boolean
        SyncLock handleLock
            Return deviceInfoSets.Remove(DeviceInfoSet)
        End SyncLock
    End Function

    ''' <summary>
    ''' NotificationFilter and Flags are ignored, so every registered window hears about this one
    ''' device. Windows instead filters by the broadcast's interface class and fails on a bad
    ''' filter.
    ''' </summary>
    Friend Function RegisterDeviceNotification(ByVal hRecipient As IntPtr, ByVal NotificationFilter As IntPtr, ByVal Flags As Int32) As IntPtr
        Dim notificationHandle As IntPtr = NewHandle()
        SyncLock handleLock
            SimulatedBoard.NotifiedWindows(notificationHandle) = hRecipient
        End SyncLock
        Return notificationHandle
    End Function

    Friend Function UnregisterDeviceNotification(ByVal Handle As IntPtr) As Boolean
        SyncLock handleLock
            Return SimulatedBoard.NotifiedWindows.Remove(Handle)
        End SyncLock
    End Function

    ''' <summary>The handle does not own its value: closing it closes no real descriptor.</summary>
    Friend Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As UInt32, ByVal dwShareMode As UInt32, ByVal lpSecurityAttributes As IntPtr, ByVal dwCreationDisposition As UInt32, ByVal dwFlagsAndAttributes As UInt32, ByVal hTemplateFile As IntPtr) As SafeFileHandle
        If SimulatedBoard.Attached AndAlso String.Compare(lpFileName, SimulatedBoard.DevicePathName, True) = 0 Then
            Return New SafeFileHandle(NewHandle(), False)
        End If
        Return New SafeFileHandle(New IntPtr(-1), False)
    End Function

    Friend Function WinUsb_Initialize(ByVal DeviceHandle As SafeFileHandle, ByRef InterfaceHandle As IntPtr) As Boolean
        ' There is no check that the handle was opened with FILE_FLAG_OVERLAPPED, which Windows
        ' requires for WinUsb_Initialize.
        If DeviceHandle.IsInvalid OrElse DeviceHandle.IsClosed OrElse Not SimulatedBoard.Attached Then Return False
        InterfaceHandle = NewHandle()
        SyncLock handleLock
            OpenWinUsbHandles.Add(InterfaceHandle)
        End SyncLock
        Return True
    End Function

    Private Function IsOpen(ByVal InterfaceHandle As IntPtr) As Boolean
        SyncLock handleLock
            Return OpenWinUsbHandles.Contains(InterfaceHandle)
        End SyncLock
    End Function

    ''' <summary>One interface with a bulk IN and a bulk OUT endpoint.</summary>
    Friend Function WinUsb_QueryInterfaceSettings(ByVal InterfaceHandle As IntPtr, ByVal AlternateInterfaceNumber As Byte, ByRef UsbAltInterfaceDescriptor As USB_INTERFACE_DESCRIPTOR) As Boolean
        If Not IsOpen(InterfaceHandle) OrElse AlternateInterfaceNumber <> 0 Then Return False
        UsbAltInterfaceDescriptor.bLength = 9
        UsbAltInterfaceDescriptor.bDescriptorType = 4
        UsbAltInterfaceDescriptor.bNumEndpoints = 2
        UsbAltInterfaceDescriptor.bInterfaceClass = &HFF
        Return True
    End Function

    Friend Function WinUsb_QueryPipe(ByVal InterfaceHandle As IntPtr, ByVal AlternateInterfaceNumber As Byte, ByVal PipeIndex As Byte, ByRef PipeInformation As WINUSB_PIPE_INFORMATION) As Boolean
        If Not IsOpen(InterfaceHandle) OrElse AlternateInterfaceNumber <> 0 OrElse PipeIndex > 1 Then Return False
        PipeInformation.PipeType = USBD_PIPE_TYPE.UsbdPipeTypeBulk
        PipeInformation.PipeId = If(PipeIndex = 0, BulkInPipe, BulkOutPipe)
        PipeInformation.MaximumPacketSize = 64
        Return True
    End Function

    Friend Function WinUsb_WritePipe(ByVal InterfaceHandle As IntPtr, ByVal PipeID As Byte, ByVal Buffer() As Byte, ByVal BufferLength As UInt32, ByRef LengthTransferred As UInt32, ByVal Overlapped As IntPtr) As Boolean
        LengthTransferred = 0
        If Not IsOpen(InterfaceHandle) OrElse Not SimulatedBoard.Attached OrElse PipeID <> BulkOutPipe Then Return False
        SimulatedBoard.Receive(Text.Encoding.ASCII.GetString(Buffer, 0, CInt(BufferLength)))
        LengthTransferred = BufferLength
        Return True
    End Function

    ''' <summary>Fails with nothing pending, as a timed-out read does.</summary>
    Friend Function WinUsb_ReadPipe(ByVal InterfaceHandle As IntPtr, ByVal PipeID As Byte, ByVal Buffer() As Byte, ByVal BufferLength As UInt32, ByRef LengthTransferred As UInt32, ByVal Overlapped As IntPtr) As Boolean
        LengthTransferred = 0
        If Not IsOpen(InterfaceHandle) OrElse Not SimulatedBoard.Attached OrElse PipeID <> BulkInPipe Then Return False
        ' Returns at once when no reply is queued, whereas a real read with no pipe timeout set
        ' waits until data arrives.
        Dim data() As Byte = SimulatedBoard.Send(CInt(BufferLength))
        If data Is Nothing Then Return False
        Array.Copy(data, Buffer, data.Length)
        LengthTransferred = CUInt(data.Length)
        Return True
    End Function

    Friend Function WinUsb_Free(ByVal InterfaceHandle As IntPtr) As Boolean
        SyncLock handleLock
            Return OpenWinUsbHandles.Remove(InterfaceHandle)
        End SyncLock
    End Function
End Module
End Namespace
