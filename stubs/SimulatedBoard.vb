Option Strict On
Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace WinUsbDemo
''' <summary>
''' Stand-in for the measuring board, used off Windows through stubs/NativeMethods.vb. It reads the
''' frames the form sends and answers from its own state: an AD9833 generator on a 25 MHz clock, a
''' 24 MHz period counter, a peak-hold A/D and a phase counter around a first-order RC low-pass
''' with a 1 kHz corner. Attach and Detach play the device being plugged in and pulled out, and
''' send WM_DEVICECHANGE to the registered windows as Windows does.
''' </summary>
Friend NotInheritable Class SimulatedBoard

    Friend Const DevicePathName As String = "\\?\usb#vid_04d8&pid_0033#0001#{e4a51050-0033-4c8d-9ded-730abd2cdbb0}"
    Friend Shared ReadOnly InterfaceGuid As New Guid("{E4A51050-0033-4c8d-9DED-730ABD2CDBB0}")

    Private Const MasterClock As Double = 25000000
    Private Const CounterClock As Double = 24000000
    Private Const FilterCorner As Double = 1000
    Private Const GeneratorPeak As Integer = 800
    Private Const MaximumPeriods As Integer = 100

    Private Shared ReadOnly boardLock As New Object
    Private Shared ReadOnly pendingReply As New Queue(Of Byte)
    Private Shared frequencyLowBits As Integer = -1
    Private Shared captureMicroseconds As Double
    Private Shared peakHoldReset As Boolean

    Friend Shared Attached As Boolean = True
    ''' <summary>The 28-bit frequency word in force, and every one written, in order.</summary>
    Friend Shared FrequencyWord As Integer
    Friend Shared ReadOnly FrequencySettings As New List(Of Integer)
    ''' <summary>The control word's RESET bit: the output is stopped.</summary>
    Friend Shared Stopped As Boolean
    ''' <summary>Windows registered for device notifications, by notification handle.</summary>
    Friend Shared ReadOnly NotifiedWindows As New Dictionary(Of IntPtr, IntPtr)

    Friend Shared ReadOnly Property OutputFrequency() As Double
        Get
            Return FrequencyWord * MasterClock / 268435456
        End Get
    End Property

    ''' <summary>Takes the bytes of one bulk OUT transfer.</summary>
    Friend Shared Sub Receive(ByVal data As String)
        SyncLock boardLock
            For Each frame As Match In Regex.Matches(data, "<([0-9A-Fa-f]*)>")
                Dim body As String = frame.Groups(1).Value.ToUpperInvariant()
                If body.StartsWith("40") Then
                    For i As Integer = 2 To body.Length - 4 Step 4
                        WriteAd9833(Convert.ToInt32(body.Substring(i, 4), 16))
                    Next
                ElseIf body.StartsWith("10") AndAlso body.Length = 6 Then
                    captureMicroseconds += Convert.ToInt32(body.Substring(2), 16)
                Else
                    Select Case body
                        Case "7F"
                            captureMicroseconds = 0
                        Case "70"
                            Reply("70", CounterClock / OutputFrequency())
                        Case "71"
                            ' Delay of the output behind the input: phase lag / (2π f).
                            Reply("71", Math.Atan(OutputFrequency() / FilterCorner) / (2 * Math.PI * OutputFrequency()) * CounterClock)
                        Case "508"
                            peakHoldReset = True
                        Case "500"
                            peakHoldReset = False
                        Case "30"
                            Queue("<30" & PeakReading(1).ToString("X4") & ">")
                        Case "31"
                            Queue("<31" & PeakReading(1 / Math.Sqrt(1 + (OutputFrequency() / FilterCorner) ^ 2)).ToString("X4") & ">")
                    End Select
                End If
            Next
        End SyncLock
    End Sub

    ''' <summary>Hands out up to count bytes of the pending reply; Nothing when none is pending.</summary>
    Friend Shared Function Send(ByVal count As Integer) As Byte()
        SyncLock boardLock
            If pendingReply.Count = 0 Then Return Nothing
            Dim data(Math.Min(count, pendingReply.Count) - 1) As Byte
            For i As Integer = 0 To data.Length - 1
                data(i) = pendingReply.Dequeue()
            Next
            Return data
        End SyncLock
    End Function

    Private Shared Sub WriteAd9833(ByVal word As Integer)
        If (word And &HC000) = 0 Then
            Stopped = (word And &H100) <> 0
            frequencyLowBits = -1
        ElseIf (word And &HC000) = &H4000 Then
            If frequencyLowBits < 0 Then
                frequencyLowBits = word And &H3FFF
            Else
                FrequencyWord = ((word And &H3FFF) << 14) Or frequencyLowBits
                FrequencySettings.Add(FrequencyWord)
                frequencyLowBits = -1
            End If
        End If
    End Sub

    ''' <summary>One 8-hex-digit word per output period that fits in the capture time.</summary>
    Private Shared Sub Reply(ByVal command As String, ByVal counts As Double)
        Dim periods As Integer = 0
        If Not Stopped AndAlso FrequencyWord > 0 Then periods = CInt(Math.Min(Math.Floor(captureMicroseconds / 1000000 * OutputFrequency()), MaximumPeriods))
        Dim text As New StringBuilder("<" & command)
        For i As Integer = 1 To periods
            text.Append(CLng(Math.Round(counts)).ToString("X8"))
        Next
        Queue(text.Append(">").ToString())
    End Sub

    Private Shared Function PeakReading(ByVal gain As Double) As Integer
        If Stopped OrElse peakHoldReset Then Return 0
        Return CInt(Math.Round(GeneratorPeak * gain))
    End Function

    Private Shared Sub Queue(ByVal text As String)
        For Each b As Byte In Encoding.ASCII.GetBytes(text)
            pendingReply.Enqueue(b)
        Next
    End Sub

    Friend Shared Sub Attach()
        Attached = True
        Notify(DBT_DEVICEARRIVAL)
    End Sub

    Friend Shared Sub Detach()
        Attached = False
        SyncLock boardLock
            pendingReply.Clear()
        End SyncLock
        Notify(DBT_DEVICEREMOVECOMPLETE)
    End Sub

    ''' <summary>
    ''' Sends WM_DEVICECHANGE with a DEV_BROADCAST_DEVICEINTERFACE naming the device to each
    ''' registered window, on that window's thread.
    ''' </summary>
    Private Shared Sub Notify(ByVal deviceEvent As Int32)
        Dim nameBytes() As Byte = Encoding.Unicode.GetBytes(DevicePathName & ChrW(0))
        Dim broadcast As IntPtr = Marshal.AllocHGlobal(DEV_BROADCAST_DEVICEINTERFACE_NAME_OFFSET + nameBytes.Length)
        Try
            Marshal.WriteInt32(broadcast, 0, DEV_BROADCAST_DEVICEINTERFACE_NAME_OFFSET + nameBytes.Length)
            Marshal.WriteInt32(broadcast, 4, DBT_DEVTYP_DEVICEINTERFACE)
            Marshal.WriteInt32(broadcast, 8, 0)
            Marshal.Copy(InterfaceGuid.ToByteArray(), 0, New IntPtr(broadcast.ToInt64 + 12), 16)
            Marshal.Copy(nameBytes, 0, New IntPtr(broadcast.ToInt64 + DEV_BROADCAST_DEVICEINTERFACE_NAME_OFFSET), nameBytes.Length)

            For Each window As IntPtr In New List(Of IntPtr)(NotifiedWindows.Values)
                Dim target As Control = Control.FromHandle(window)
                If target Is Nothing Then Continue For
                Dim m As Message = Message.Create(window, WM_DEVICECHANGE, New IntPtr(deviceEvent), broadcast)
                target.Invoke(New MethodInvoker(Sub() target.WindowTarget.OnMessage(m)))
            Next
        Finally
            Marshal.FreeHGlobal(broadcast)
        End Try
    End Sub

End Class
End Namespace
