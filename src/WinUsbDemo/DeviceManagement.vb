Option Strict On
Imports System.Runtime.InteropServices

Namespace WinUsbDemo
''' <summary>
''' Finds the device by its interface GUID and handles the window's device notifications.
''' </summary>
Friend NotInheritable Class DeviceManagement

    ''' <summary>
    ''' Adds the path name of each attached device whose interface has the GUID. True when one was
    ''' found.
    ''' </summary>
    Friend Function FindDeviceFromGuid(ByVal myGuid As Guid, ByVal devicePathName As ArrayList) As Boolean

        Dim deviceInfoSet As IntPtr = SetupDiGetClassDevs(myGuid, IntPtr.Zero, IntPtr.Zero, DIGCF_PRESENT Or DIGCF_DEVICEINTERFACE)
        Dim memberIndex As Int32 = 0
        Dim bufferSize As Int32
        Dim detailDataBuffer As IntPtr
        Dim deviceInterfaceData As New SP_DEVICE_INTERFACE_DATA()

        Try
            deviceInterfaceData.cbSize = Marshal.SizeOf(deviceInterfaceData)

            Do While SetupDiEnumDeviceInterfaces(deviceInfoSet, IntPtr.Zero, myGuid, memberIndex, deviceInterfaceData)

                ' The first call only asks for the size of SP_DEVICE_INTERFACE_DETAIL_DATA.
                SetupDiGetDeviceInterfaceDetail(deviceInfoSet, deviceInterfaceData, IntPtr.Zero, 0, bufferSize, IntPtr.Zero)

                detailDataBuffer = Marshal.AllocHGlobal(bufferSize)
                Try
                    ' cbSize is that of the fixed part: 8 in a 64-bit process, 6 in a 32-bit one.
                    Marshal.WriteInt32(detailDataBuffer, If(IntPtr.Size = 8, 8, 4 + Marshal.SystemDefaultCharSize))

                    If SetupDiGetDeviceInterfaceDetail(deviceInfoSet, deviceInterfaceData, detailDataBuffer, bufferSize, bufferSize, IntPtr.Zero) Then
                        ' The path name follows cbSize.
                        devicePathName.Add(Marshal.PtrToStringUni(New IntPtr(detailDataBuffer.ToInt64 + 4)))
                    End If
                Finally
                    Marshal.FreeHGlobal(detailDataBuffer)
                End Try

                memberIndex += 1
            Loop

            Return devicePathName.Count > 0

        Finally
            SetupDiDestroyDeviceInfoList(deviceInfoSet)
        End Try

    End Function

    ''' <summary>
    ''' Asks Windows to send WM_DEVICECHANGE to the window when a device with the interface GUID
    ''' is attached or removed.
    ''' </summary>
    Friend Function RegisterForDeviceNotifications(ByVal devicePathName As String, ByVal formHandle As IntPtr, ByVal classGuid As Guid, ByRef deviceNotificationHandle As IntPtr) As Boolean

        Dim devBroadcastDeviceInterface As New DEV_BROADCAST_DEVICEINTERFACE()
        Dim devBroadcastDeviceInterfaceBuffer As IntPtr = IntPtr.Zero

        Try
            devBroadcastDeviceInterface.dbcc_size = Marshal.SizeOf(devBroadcastDeviceInterface)
            devBroadcastDeviceInterface.dbcc_devicetype = DBT_DEVTYP_DEVICEINTERFACE
            devBroadcastDeviceInterface.dbcc_classguid = classGuid

            devBroadcastDeviceInterfaceBuffer = Marshal.AllocHGlobal(devBroadcastDeviceInterface.dbcc_size)
            Marshal.StructureToPtr(devBroadcastDeviceInterface, devBroadcastDeviceInterfaceBuffer, False)

            deviceNotificationHandle = RegisterDeviceNotification(formHandle, devBroadcastDeviceInterfaceBuffer, DEVICE_NOTIFY_WINDOW_HANDLE)

            Return deviceNotificationHandle <> IntPtr.Zero

        Finally
            If devBroadcastDeviceInterfaceBuffer <> IntPtr.Zero Then Marshal.FreeHGlobal(devBroadcastDeviceInterfaceBuffer)
        End Try

    End Function

    ''' <summary>
    ''' True when the WM_DEVICECHANGE message names the device at the path.
    ''' </summary>
    Friend Function DeviceNameMatch(ByVal m As Message, ByVal devicePathName As String) As Boolean

        If m.LParam = IntPtr.Zero Then Return False

        ' DEV_BROADCAST_HDR: dbch_size, dbch_devicetype, dbch_reserved.
        If Marshal.ReadInt32(m.LParam, 4) <> DBT_DEVTYP_DEVICEINTERFACE Then Return False

        Dim deviceNameString As String = Marshal.PtrToStringUni(New IntPtr(m.LParam.ToInt64 + DEV_BROADCAST_DEVICEINTERFACE_NAME_OFFSET))

        Return String.Compare(deviceNameString, devicePathName, True) = 0

    End Function

    Friend Sub StopReceivingDeviceNotifications(ByVal deviceNotificationHandle As IntPtr)

        UnregisterDeviceNotification(deviceNotificationHandle)

    End Sub

End Class
End Namespace
