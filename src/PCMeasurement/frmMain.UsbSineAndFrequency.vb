Imports System.Text
Imports PCmeasure.WinUsbDemo
Imports ZedGraph

Namespace PCMeasurement

    Partial Friend Class frmMain
        Inherits System.Windows.Forms.Form
        '*****************************************************************************************
        '
        '    Class: frmMain
        '
        '    Purpose: Sends data to a device in Bulk transfers and optionally receives data.
        '
        '    Designed to run with WinUsb.dll in Windows XP and higher.
        '
        '****************************************************************************************
        Private Sub AccessForm(ByVal action As String, ByVal formText As String)

            Try

                ' Action strings must match exactly. An unknown action is silently ignored.
                Select Case action
                    Case "AddItemToListBox"
                        lstResults.Items.Add(formText)

                    Case "AddItemToTextBox"
                        txtTestSendData.SelectedText = formText + vbNewLine

                    Case "EnableCmdSendandReceiveViaBulkTransfers"
                        cmdTestSend.Enabled = True
                        cmd正弦波出力.Enabled = True

                    Case "ScrollToBottomOfListBox"
                        lstResults.SelectedIndex = lstResults.Items.Count - 1

                    Case Else

                End Select

            Catch ex As Exception
                Throw
            End Try

        End Sub

        Private Function FindMyDevice() As Boolean

            ' Purpose: Uses a Device Management routine to find a USB device.
            ' Returns: True or False
            ' Requires: A form (frmMy) to receive WM_DEVICECHANGE messages, with code in WndProc()
            '     to call DeviceManagement.DeviceNameMatch and DeviceManagement.RegisterForm.

            Dim Success As Boolean
            ' Only the first path found is ever used.
            Dim DevicePathNameArrayList As New ArrayList
            Dim RegisteredToReceiveDeviceNotifications As Boolean
            Dim WinUsbClassGuid As Guid

            Try

                ' If this is the first call to this routine in this instance of the app:

                If myDeviceDetected = False Then

                    ' Fill a GUID object with the value from the interface GUID String.
                    WinUsbClassGuid = New Guid(TRANS_MEASURE_GUID_STRING)

                    ' ***
                    ' API function: FindDeviceFromGuid

                    ' Purpose: fills an array with the device path name of each attached
                    ' device with a matching Device Interface GUID.

                    ' Accepts: the Device Interface GUID and an empty ArrayList.

                    ' Returns: True, an ArrayList containing one or more device path names
                    ' for an attached device as strings, and the length of each path name in bytes.

                    ' The array includes a complete path to the device and can be used to
                    ' access the device with CreateFile for overlapped reads and writes.
                    ' ***

                    ' ***
                    ' API function: GetDeviceHandle

                    ' Purpose: Obtains a device handle for the path that corresponds to the
                    ' device. Uses the handle with Windows API functions that obtain information
                    ' about the device.

                    ' Accepts: the device path name and myDeviceDetected = False.

                    ' Returns: a device handle and myDeviceDetected = True.
                    ' ***

                    Success = myDeviceManagement.FindDeviceFromGuid(WinUsbClassGuid, DevicePathNameArrayList)

                    'Failsafe in case the WinUsbClassGuid is wrong or the device isn't detected.
                    If (Success) Then

                        ' A handle left from an earlier detection is closed before a new one opens.
                        myWinUsbDevice.CloseDeviceHandle()
                        ' *** API function ***
                        RegisteredToReceiveDeviceNotifications = myWinUsbDevice.GetDeviceHandle(DevicePathNameArrayList.Item(0).ToString)
                        If (RegisteredToReceiveDeviceNotifications) Then
                            lstResults.Items.Add("デバイスが見つかりました:")
                            ScrollToBottomOfListBox()
                            myDeviceDetected = True
                            ' Save the DevicePathName for OnDeviceChange().
                            myDevicePathName = DevicePathNameArrayList.Item(0).ToString
                        Else
                            myDeviceDetected = False
                            ' The handle is closed when opening failed, so no partial handle is
                            ' kept.
                            myWinUsbDevice.CloseDeviceHandle()
                        End If

                    End If


                    If myDeviceDetected Then

                        ' The device was detected.
                        ' Register to receive notifications if the device is removed or attached.

                        ' An earlier registration is dropped, so each message arrives once.
                        myDeviceManagement.StopReceivingDeviceNotifications(deviceNotificationHandle)
                        ' *** API function ***
                        RegisteredToReceiveDeviceNotifications = myDeviceManagement.RegisterForDeviceNotifications(myDevicePathName, frmMy.Handle, WinUsbClassGuid, _
                                                                                       deviceNotificationHandle)

                        ' Learn the capabilities of the device and prepare to do transfers.
                        ' Windows API functions that this routine uses:
                        ' WinUsb_Initialize, WinUsb_QueryInterfaceSettings, WinUsb_QueryPipe

                        If RegisteredToReceiveDeviceNotifications Then
                            myWinUsbDevice.InitializeDevice()
                        End If

                    Else

                        ' The device wasn't detected.
                        lstResults.Items.Add("デバイスが見つかりませんでした.")
                        cmdTestSend.Enabled = False
                        cmd正弦波出力.Enabled = False

                    End If

                Else
                    ' The device was previously detected.  Assume that it still is.
                End If

                ScrollToBottomOfListBox()
                Return myDeviceDetected

            Catch ex As Exception
                Throw
            End Try

        End Function
        Private Sub InitializeDisplay()

            Try
                ' This only warns; startup continues on older systems.
                If Not myWinUsbDevice.IsWindowsXpOrLater Then

                    lstResults.Items.Add("このOSは、WindowsXP以前のものです.")
                    lstResults.Items.Add("WinUSBは、WindowsXP以降で動作します.")

                End If

            Catch ex As Exception
                Throw
            End Try

        End Sub
        Private Sub MyMarshalToForm(ByVal action As String, ByVal textToDisplay As String)

            ' marshals data from a non-gui thread to the form
            Dim args() As Object = {action, textToDisplay}

            Try
                Dim myUpdateUIDelegate As New MarshalToForm(AddressOf AccessForm)
                Invoke(myUpdateUIDelegate, args)

            Catch ex As Exception
                Throw
            End Try

        End Sub
        Friend Sub OnDeviceChange(ByVal m As Message)

            Try

                If m.WParam.ToInt32 = DBT_DEVICEARRIVAL Then

                    ' If WParam contains DBT_DEVICEARRIVAL, a device has been attached.

                    ' Find out if it's the device we're communicating with.

                    ' *** API function ***
                    If myDeviceManagement.DeviceNameMatch(m, myDevicePathName) Then
                        lstResults.Items.Add("デバイスが接続されました.")
                        ' Arrival of the matching device re-enables every command button.
                        ButtonsOperation(True)
                    End If

                ElseIf m.WParam.ToInt32 = DBT_DEVICEREMOVECOMPLETE Then

                    ' If WParam contains DBT_DEVICEREMOVALCOMPLETE, a device has been removed.

                    ' Find out if it's the device we're communicating with.

                    ' *** API function ***
                    If myDeviceManagement.DeviceNameMatch(m, myDevicePathName) Then
                        lstResults.Items.Add("デバイスが切断されました.")
                        ' frmMy is this form, so this clears the same flag that
                        ' SendViaBulkTransfers checks before calling FindMyDevice.
                        frmMy.myDeviceDetected = False
                        ButtonsOperation(False)
                    End If

                Else
                    ' Let Windows handle the message.
                End If

                ScrollToBottomOfListBox()

            Catch ex As Exception
                Throw
            End Try

        End Sub
        Private Sub ScrollToBottomOfListBox()

            ' Purpose: Keeps the most recent additions to the listbox visible.
            ' Accepts: None
            ' Returns: None

            Try
                lstResults.SelectedIndex = lstResults.Items.Count - 1
                ' The list is cleared outright once it exceeds 1000 entries, which drops all
                ' earlier history.
                If lstResults.Items.Count > 1000 Then lstResults.Items.Clear()

            Catch ex As Exception
                Throw
            End Try

        End Sub
        Private Sub SendViaBulkTransfers(ByVal dataToSend As String)

            ' Purpose: Sends data in a Bulk OUT transfer.
            ' Accepts: A string.
            ' Returns: None.


            Dim BytesToSend As UInt32
            Dim DataBuffer() As Byte
            Dim Success As Boolean
            Dim ResultText As String = ""
            Dim MyASCIIEncoding As New ASCIIEncoding

            Try

                ' Convert String data to ASCII for sending.

                DataBuffer = MyASCIIEncoding.GetBytes(dataToSend)

                ' Get the number of bytes to send.
                BytesToSend = Convert.ToUInt32(DataBuffer.Length)

                ' This calls FindMyDevice on every send, so a device that was removed and then
                ' reattached is reopened here.
                myDeviceDetected = FindMyDevice()

                If myDeviceDetected Then

                    ' *** API function ***
                    ' WinUsb_WritePipe
                    Success = myWinUsbDevice.SendViaBulkTransfer(DataBuffer, BytesToSend)

                    If Success Then
                        ResultText = "バルクアウト転送に成功しました."
                    Else
                        ResultText = "バルクアウト転送に失敗しました."
                    End If

                    AccessForm("AddItemToListBox", ResultText)

                Else
                    ' Device wasn't detected; do nothing
                End If

            Catch ex As Exception
                Throw
            End Try

        End Sub

        Private Sub SendAndReceiveViaBulkTransfers(ByVal dataToSend As String)

            ' Purpose: Sends data in a Bulk OUT transfer and receives data in a Bulk IN transfer.
            ' Bulk transfers have guaranteed delivery. With WinUSB, a completed transfer
            ' means that the device ACKed the data.
            ' Accepts: A string.
            ' Returns: None.

            Dim BytesSent As UInt32
            Dim DataToSendBuffer() As Byte
            Dim Success As Boolean
            Dim ResultText As String = ""
            Dim MyASCIIEncoding As New ASCIIEncoding

            Try

                ' Convert String data to Byte data for sending.

                DataToSendBuffer = MyASCIIEncoding.GetBytes(dataToSend)

                ' Get the number of bytes to send.
                BytesSent = Convert.ToUInt32(DataToSendBuffer.Length)

                ' Same as above: reconnection happens on the next send.
                myDeviceDetected = FindMyDevice()

                If myDeviceDetected Then

                    ' *** API function ***
                    ' WinUsb_WritePipe
                    Success = myWinUsbDevice.SendViaBulkTransfer(DataToSendBuffer, BytesSent)

                    If Success Then
                        ResultText = "バルクアウト転送で送信しました."
                    Else
                        ResultText = "バルクアウト転送に失敗しました."
                    End If

                    AccessForm("AddItemToListBox", ResultText)

                    ' Get the data here.
                    reciveTemp = ""
                    Call ReadDataViaBulkTransfer()

                Else
                    ' Device wasn't detected: no reply will restore the buttons or end a filter
                    ' sweep's point, so both are done here.
                    ButtonsOperation(True)
                    stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
                End If

            Catch ex As Exception
                Throw
            End Try

        End Sub

        Private Sub ReadDataViaBulkTransfer()

            ' Purpose: Starts a Bulk IN read on another thread. GetReceivedBulkData gets the data
            ' when the read completes.
            ' Accepts: None.
            ' Returns: None.

            Dim BytesToRead As UInt32 = 1024
            Dim Buffer() As Byte = Nothing
            Dim BytesRead As UInt32
            Dim Success As Boolean

            Try
                Dim MyReadFromDeviceDelegate As New ReadFromDeviceDelegate(AddressOf myWinUsbDevice.ReadViaBulkTransfer)

                ' *** API function ***
                ' WinUsb_ReadPipe
                MyReadFromDeviceDelegate.BeginInvoke(myWinUsbDevice.myDevInfo.bulkInPipe, BytesToRead, Buffer, BytesRead, Success, _
                                                     New AsyncCallback(AddressOf GetReceivedBulkData), MyReadFromDeviceDelegate)

            Catch ex As Exception
                Throw
            End Try

        End Sub


        ''' <summary>
        ''' Runs on the thread that completes the asynchronous read, so form updates go through
        ''' MyMarshalToForm.
        ''' </summary>
        Private Sub GetReceivedBulkData(ByVal ar As IAsyncResult)

            ' Purpose: called by WinUsbDevice.ReadViaBulkTransfer
            ' when a Bulk transfer completes.
            ' Accepts: a pointer to the results of the read.
            ' Returns: None.

            Dim BytesActuallyTransferred As UInt32
            Dim MyASCIIEncoding As New ASCIIEncoding
            Dim ReadBuffer() As Byte
            Dim ReceivedText As String = ""
            Dim Success As Boolean

            ReadBuffer = Nothing

            ' Retrieve the method delegate used in BeginInvokeReadDataViaBulkTransfer.
            Dim d As ReadFromDeviceDelegate = DirectCast(ar.AsyncState, ReadFromDeviceDelegate)

            ' *** API function ***
            d.EndInvoke(ReadBuffer, BytesActuallyTransferred, Success, ar)

            ' Were the read and end operations successful?

            If ar.IsCompleted And Success Then
                ReceivedText = MyASCIIEncoding.GetString(ReadBuffer)

                AnalizeReceiveData(ReceivedText)
            Else
                MyMarshalToForm("AddItemToListBox", "The attempt to read bulk data has failed.")
                ' Clearing the flag makes the next send search for the device again.
                myDeviceDetected = False
                ' No reply will be parsed, so a filter sweep's point fails and the measurement
                ' buttons come back here.
                stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
                Invoke(New Action(Of Boolean)(AddressOf ButtonsOperation), True)
            End If

            ' Enable the command button.
            MyMarshalToForm("ScrollToBottomOfListBox", "")
            ' The two send buttons are re-enabled after every read, whether it succeeded or
            ' failed.
            MyMarshalToForm("EnableCmdSendandReceiveViaBulkTransfers", "")

        End Sub
        Private Sub Shutdown()
            Try
                Call myWinUsbDevice.CloseDeviceHandle()
                Call myDeviceManagement.StopReceivingDeviceNotifications(deviceNotificationHandle)

            Catch ex As Exception
                Throw
            End Try
        End Sub
        Private Sub Startup()

            Try

                ' Create the USB device object.
                myWinUsbDevice = New WinUsbDevice()

                ' Set up the display.
                InitializeDisplay()

            Catch ex As Exception
                Throw
            End Try

        End Sub
        Protected Overrides Sub WndProc(ByRef m As Message)

            ' Purpose: Direct Windows messages to appropriate routines.
            ' Accepts: A Windows message.

            Try

                ' The OnDeviceChange routine processes WM_DEVICECHANGE messages.
                If m.Msg = WM_DEVICECHANGE Then OnDeviceChange(m)

                ' Let the base form process the message.
                MyBase.WndProc(m)

            Catch ex As Exception
                Throw
            End Try

        End Sub

        Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed

            Try

                ' Settings are saved before Shutdown so the values survive even if closing the
                ' handle throws.
                My.Settings.MasterClock = txtMasterClock.Text
                My.Settings.Freqency = txtFreq.Text
                My.Settings.WaitTime = txtWaitTimeToControl.Text
                My.Settings.TestData = txtTestSendData.Text
                My.Settings.Save()

                ' Shutdown closes the device handle and then stops device notifications.
                Shutdown()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
            Try

                ' frmMy has to point to this form before anything calls FindMyDevice or handles
                ' device notifications.
                frmMy = Me

                Dim i As Integer
                Call Startup()

                txtMasterClock.Text = My.Settings.MasterClock
                txtFreq.Text = My.Settings.Freqency
                txtWaitTimeToControl.Text = My.Settings.WaitTime
                txtTestSendData.Text = My.Settings.TestData


                With grp周波数データ分布.GraphPane

                    'Set the title.
                    .Title.Text = ""
                    .TitleGap = 0.0!

                    'X-Axisの設定
                    With .XAxis
                        .Title.Text = "周波数[Hz]"
                        .Type = AxisType.Log

                        .Scale.Align = AlignP.Outside

                        .MajorTic.IsInside = True
                        .MinorTic.IsInside = True

                        .MajorGrid.IsVisible = True

                        .IsAxisSegmentVisible = True
                        .MajorGrid.IsZeroLine = True
                        .Title.Gap = 0.0!
                    End With


                    'Y-Axisの設定
                    With .YAxis
                        .Title.Text = "測定数"
                        .Scale.Align = AlignP.Outside

                        .MajorTic.IsInside = False
                        .MinorTic.IsInside = False

                        .MajorGrid.Color = System.Drawing.Color.White
                        .MajorGrid.IsVisible = False

                        .IsAxisSegmentVisible = True
                        .Title.Gap = 0.0!


                    End With

                    .Chart.Fill = New Fill(System.Drawing.Color.AliceBlue, System.Drawing.Color.Navy, 270.0F)
                    .Legend.IsVisible = False

                End With

                grp周波数データ分布.IsShowHScrollBar = True
                grp周波数データ分布.IsShowVScrollBar = True
                grp周波数データ分布.IsAutoScrollRange = True
                grp周波数データ分布.IsShowPointValues = True
                grp周波数データ分布.AxisChange()
                grp周波数データ分布.Invalidate()

                ' Builds 62 descending bin boundaries that alternate 3·2^n and 2·2^n, from 3<<30
                ' down to 3 and 2. For example, index 60 is 3 and index 61 is 2. Adjacent
                ' boundaries differ by a ratio of 1.5 or 4/3.
                ReDim 周波数分布参照テーブル(61)
                For i = 0 To 30
                    周波数分布参照テーブル(i * 2) = 3L << (30 - i)
                    周波数分布参照テーブル(i * 2 + 1) = 2L << (30 - i)
                Next

                With grpフィルタ特性.GraphPane

                    'Set the title.
                    .Title.Text = "フィルタ特性グラフ"
                    .TitleGap = 0.0!

                    'X-Axisの設定
                    With .XAxis
                        .Title.Text = "周波数[Hz]"
                        .Type = AxisType.Log

                        .Scale.Align = AlignP.Outside

                        .MajorTic.IsInside = True
                        .MinorTic.IsInside = True

                        .MajorGrid.IsVisible = True

                        .IsAxisSegmentVisible = True
                        .MajorGrid.IsZeroLine = True
                        .Title.Gap = 0.0!
                    End With


                    'Y-Axisの設定
                    With .YAxis
                        .Title.Text = "減衰率[比]"
                        .Scale.Align = AlignP.Outside

                        .MajorTic.IsInside = False
                        .MinorTic.IsInside = False

                        .MajorGrid.Color = System.Drawing.Color.White
                        .MajorGrid.IsVisible = False

                        .IsAxisSegmentVisible = True
                        .Title.Gap = 0.0!

                    End With

                    'Y2-Axisの設定
                    With .Y2Axis
                        .IsVisible = True
                        .Title.Text = "位相[DEG]"
                        .Scale.Align = AlignP.Outside

                        .MajorTic.IsInside = False
                        .MinorTic.IsInside = False

                        .MajorGrid.Color = System.Drawing.Color.White
                        .MajorGrid.IsVisible = False

                        .IsAxisSegmentVisible = True
                        .Title.Gap = 0.0!

                    End With

                    .Chart.Fill = New Fill(System.Drawing.Color.Firebrick, System.Drawing.Color.Beige, 270.0F)
                    .Legend.IsVisible = False

                End With

                grpフィルタ特性.IsShowHScrollBar = True
                grpフィルタ特性.IsShowVScrollBar = True
                grpフィルタ特性.IsAutoScrollRange = True
                grpフィルタ特性.IsShowPointValues = True
                grpフィルタ特性.AxisChange()
                grpフィルタ特性.Invalidate()

            Catch ex As Exception
                Throw
            End Try

        End Sub

        Private Sub ButtonsOperation(ByVal enableFlag As Boolean)

            Me.cmd正弦波出力1000回.Enabled = enableFlag
            Me.cmdTestSend.Enabled = enableFlag
            Me.cmd正弦波出力.Enabled = enableFlag
            Me.cmd周波数計測開始.Enabled = enableFlag
            Me.cmdフィルタ特性計測開始.Enabled = enableFlag
            Me.cmd波高計測.Enabled = enableFlag

        End Sub

        Public Sub AnalizeReceiveData(ByRef receiveText As String)

            Dim Position As Integer
            Dim Position1 As Integer

            Try
                ' A new frame starts at "<". Anything before it is dropped, and a chunk with no
                ' "<" is discarded. InStr is 1-based, hence the -1 for Substring.
                If Not nextRead Then
                    Position1 = InStr(receiveText, "<")
                    If Position1 > 1 Then
                        reciveTemp = receiveText.Substring(Position1 - 1)
                    ElseIf Position1 = 1 Then
                        reciveTemp = receiveText
                    Else
                        reciveTemp = ""
                    End If
                Else
                    ' While a frame is still open, each new chunk is appended whole.
                    reciveTemp = reciveTemp + receiveText
                End If
                ' Completion is judged only by a ">" in the latest chunk, not in the accumulated
                ' text.
                Position = InStr(receiveText, ">")
                If Position > 0 Then
                    nextRead = False
                    ' Thread safe Windows Forms
                    If Me.InvokeRequired Then

                        Dim d As New AnalizeReceiveDataDelegate(AddressOf AnalizeReceiveDataNext)

                        Dim args() As Object = {reciveTemp}
                        Me.Invoke(d, args)
                        reciveTemp = ""
                        Exit Sub
                    End If

                    reciveTemp = ""
                Else
                    nextRead = True
                    ' With no ">" yet, another read is started. Its completion calls back into
                    ' this method with nextRead set, so the chunks are joined.
                    ReadDataViaBulkTransfer()

                End If

            Catch ex As Exception
                Throw
            End Try

        End Sub
        Private Sub AnalizeReceiveDataNext(ByVal receiveData As String)
            Try

                Select Case sts通信ステータス
                    Case enum画面.周波数計測
                        ' The Space(8) padding lets the parser take a full 8-character slice at
                        ' the closing ">".
                        Me.周波数演算(receiveData + Space(8))
                    Case enum画面.波高計測
                        Me.波高演算(receiveData)
                    Case enum画面.フィルタ特性計測
                        Select Case stsフィルタ特性計測状態
                            Case enumフィルタ特性計測状態.位相差計測
                                ' The same 8-space padding is applied for the phase reply.
                                Me.位相差計測受信(receiveData + Space(8))
                            Case enumフィルタ特性計測状態.フィルタ入力電圧測定
                                Me.フィルタ入力電圧計測受信(receiveData)
                            Case enumフィルタ特性計測状態.フィルタ出力電圧測定
                                Me.フィルタ出力電圧計測受信(receiveData)
                            Case Else
                                stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測スタンバイ
                        End Select

                    Case Else
                        Me.txtResultValue.Text = receiveData
                        MyMarshalToForm("AddItemToListBox", "バルクイン転送で受信しました")
                        MyMarshalToForm("AddItemToListBox", receiveData)

                End Select

            Catch ex As Exception
                Throw
            End Try

        End Sub
        Private Sub cmdSendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd正弦波出力.Click

            Call ButtonsOperation(False)
            ' The status selects which parser AnalizeReceiveDataNext uses for a reply.
            sts通信ステータス = enum画面.正弦波出力
            Try
                Call Me.SendViaBulkTransfers(txtSendData.Text)

            Catch ex As Exception
                Throw
            End Try
            ' This send expects no reply, so the buttons are restored as soon as the write
            ' returns.
            Call ButtonsOperation(True)

        End Sub
        Private Sub cmd1000SendCommand_Click()


            Call ButtonsOperation(False)
            sts通信ステータス = enum画面.正弦波出力
            Dim j As Integer = 0
            For j = 0 To 1023
                ' Setting txtFreq raises TextChanged, which rebuilds txtSendData before the send
                ' on the next line. The sweep therefore covers 1 to 1024 Hz upward, then back
                ' down, for 2048 sends in total.
                txtFreq.Text = j + 1
                Call Me.SendViaBulkTransfers(txtSendData.Text)
                ' DoEvents lets the TextChanged update and window messages run between sends.
                Application.DoEvents()
            Next

            For j = 1023 To 0 Step -1
                txtFreq.Text = j + 1
                Call Me.SendViaBulkTransfers(txtSendData.Text)
                Application.DoEvents()
            Next
            Call ButtonsOperation(True)

        End Sub
        Private Sub MakeFreqSendMessage()
            ' Empty or non-numeric fields leave txtSendData unchanged.
            If Not IsNumeric(txtFreq.Text) Then
                Exit Sub
            End If
            If Not IsNumeric(txtMasterClock.Text) Then
                Exit Sub
            End If

            Dim lngFreqHex As Long
            Dim dblMasterClock As Double
            Dim strSendMessage As String
            Try
                ' The master clock is entered in MHz.
                dblMasterClock = CDbl(txtMasterClock.Text) * 1000000
                ' The frequency step is clock / 2^28. With a 25 MHz clock, 25,000,000 /
                ' 268,435,456 gives about 0.0931 Hz per step.
                txtFreqStep.Text = dblMasterClock / 268435456

                ' The tuning word is 2^28 × f / clock, converted to Long. For example, 1000 Hz at
                ' 25 MHz gives 10737.4, which becomes 10737.
                lngFreqHex = (2 ^ 28) / dblMasterClock * CDbl(txtFreq.Text)
                txtFreqHex.Text = lngFreqHex
                txtFreqHexBin.Text = Hex(lngFreqHex)

                If chkControlOut.Checked Then
                    If Not IsNumeric(txtWaitTimeToControl.Text) Then Exit Sub
                    'コントロールレジスタ
                    '<402001200><103F0FF>
                    strSendMessage = "<402" & If(chkReset.Checked, "1", "0") & "0"
                    strSendMessage = strSendMessage & If(chkTriangle.Checked, "2", "0") & "><10"
                    ' Right keeps only the last four hex digits, so the wait time is sent as its
                    ' low 16 bits.
                    strSendMessage = strSendMessage & Microsoft.VisualBasic.Right("0000" & Hex(CInt(txtWaitTimeToControl.Text)), 4) & ">"
                Else

                    strSendMessage = ""
                End If

                ' The 28-bit word is sent as two 14-bit halves, low half first, each with 16384
                ' (bit 14) added, so each prints as exactly four hex digits while the word stays
                ' below 2^28. For example, 10737 becomes "<40" & "69F1" & "4000" & ">".
                strSendMessage = strSendMessage & "<40" & Hex(16384 + (lngFreqHex And 16383)) & Hex(16384 + (lngFreqHex >> 14)) & ">"
                txtSendData.Text = strSendMessage
            Catch ex As Exception
                Throw
            End Try


        End Sub

        Private Sub txtFreq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFreq.TextChanged
            Call MakeFreqSendMessage()
        End Sub

        Private Sub chkControlOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkControlOut.CheckedChanged
            Call MakeFreqSendMessage()
        End Sub

        Private Sub chkReset_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReset.CheckedChanged
            Call MakeFreqSendMessage()
        End Sub

        Private Sub chkTriangle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTriangle.CheckedChanged
            Call MakeFreqSendMessage()
        End Sub

        Private Sub txtWaitTimeToControl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWaitTimeToControl.TextChanged
            Call MakeFreqSendMessage()
        End Sub

        Private Sub Make周波数計測送信電文()

            Dim strSendMessage As String
            Try

                If Not IsNumeric(txt計測待機.Text) Then Exit Sub
                strSendMessage = "<7F><10"
                ' The wait value is truncated to its low four hex digits in the same way as the
                ' control wait time.
                strSendMessage = strSendMessage & Microsoft.VisualBasic.Right("0000" & Hex(CInt(txt計測待機.Text)), 4) & "><70>"
                txt周波数計測送信コマンド.Text = strSendMessage

            Catch ex As Exception
                Throw

            End Try

        End Sub

        Private Sub txt計測待機_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt計測待機.TextChanged

            Call Make周波数計測送信電文()

        End Sub

        Private Sub btn計測開始_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd周波数計測開始.Click

            Call ButtonsOperation(False)
            sts通信ステータス = enum画面.周波数計測
            Try
                Call Me.SendAndReceiveViaBulkTransfers(txt周波数計測送信コマンド.Text)

            Catch ex As Exception
                Throw
            End Try


        End Sub
        Private Sub 周波数演算(ByRef receiveText As String)

            Dim k As Integer
            Dim dblData As Double
            Dim distributionList As ZedGraph.PointPairList
            Dim lngReceiveCode As Long
            Dim pointCurve As ZedGraph.LineItem
            Dim maxIndex As Integer
            Dim receiveOneData As String
            Try


                ' The buttons are re-enabled here, before any early exit, because the measurement
                ' click handler leaves them disabled until the reply arrives.
                Call ButtonsOperation(True)
                grp周波数データ分布.GraphPane.CurveList.Clear()

                If receiveText.Length < 4 Then
                    txtResultValue.Text = "受信データなし"
                    Exit Sub
                End If
                If receiveText.Substring(0, 2) = "<7" Then
                    Dim datacnt As Integer
                    Dim dataTemp(UBound(周波数分布参照テーブル)) As Integer

                    datacnt = 0
                    lst受信生データ.Items.Clear()
                    Do
                        ' Each sample is 8 hex characters, starting after a 3-character header
                        ' beginning with "<7". The loop stops at the chunk that starts with ">".
                        ' This relies on the 8 spaces appended by the caller, so the final
                        ' Substring has 8 characters to take.
                        receiveOneData = receiveText.Substring(datacnt * 8 + 3, 8)
                        If receiveOneData.Substring(0, 1) = ">" Then
                            Exit Do
                        End If
                        datacnt = datacnt + 1
                        lst受信生データ.Items.Add(receiveOneData)
                        ' The trailing & makes Val read the hex digits as a Long, so an 8-digit
                        ' code with its top bit set stays positive instead of turning negative.
                        lngReceiveCode = Val("&h" + receiveOneData + "&")

                        ' A code falls into the first bin whose boundary it exceeds, so bin k
                        ' holds codes in (table(k), table(k-1)]. Codes of 2 or less are counted in
                        ' no bin. Codes above 3<<30 all land in bin 0.
                        For k = 0 To UBound(周波数分布参照テーブル)
                            If lngReceiveCode > 周波数分布参照テーブル(k) Then
                                dataTemp(k) += 1
                                Exit For
                            End If
                        Next
                    Loop
                    txtResultValue.Text = "サンプルデータ数=" + datacnt.ToString + vbCrLf + receiveText
                    ' Zero samples means the first slice after the header already began with ">".
                    If datacnt = 0 Then
                        txtHex最多.Text = "データなし"
                        txt計測結果.Text = "データなし"
                        Exit Sub
                    End If
                    distributionList = New ZedGraph.PointPairList()
                    maxIndex = 0
                    dblData = 0
                    ' Only bins 15 through 61 are plotted and searched for the peak. The X value
                    ' is 24,000,000 divided by the boundary: bin 15 (2<<23 = 16777216) plots at
                    ' about 1.43 Hz, and bin 61 (2) plots at 12,000,000 Hz. Every X value is
                    ' positive, as the log axis requires.
                    For k = 15 To UBound(周波数分布参照テーブル)
                        distributionList.Add(24000000 / 周波数分布参照テーブル(k), dataTemp(k))
                        If dataTemp(k) > dblData Then
                            maxIndex = k
                            dblData = dataTemp(k)
                        End If
                    Next

                    pointCurve = grp周波数データ分布.GraphPane.AddCurve("", distributionList, Color.Black, ZedGraph.SymbolType.Diamond)
                    pointCurve.Line.Fill = New ZedGraph.Fill(Color.Red, Color.Transparent, 90.0F)
                    pointCurve.Line.Width = 3.0F
                    pointCurve.Line.SmoothTension = 0.5F
                    pointCurve.Line.IsSmooth = True
                    pointCurve.Line.IsAntiAlias = True
                    pointCurve.Symbol.IsVisible = True
                    pointCurve.Symbol.Fill = New ZedGraph.Fill(Color.White)
                    pointCurve.Symbol.Size = 10

                    ' Resets any zoom so the new curve is shown fully.
                    grp周波数データ分布.RestoreScale(grp周波数データ分布.GraphPane)

                    ' No plotted bin has a sample when every code fell in bins 0 to 14 or in no bin.
                    If maxIndex = 0 Then
                        txtHex最多.Text = "データなし"
                        txt計測結果.Text = "データなし"
                        Exit Sub
                    End If

                    ' Because bin k's upper bound is table(k-1), this shows the upper boundary of
                    ' the most populated bin.
                    txtHex最多.Text = Hex(周波数分布参照テーブル(maxIndex - 1))

                    '------------------------------------------pulse count------------------------------------------------------
                    dblData = 0
                    k = 0
                    For Each receiveOneData In lst受信生データ.Items
                        lngReceiveCode = Val("&h" + receiveOneData + "&")
                        ' The bounds are inclusive on both ends, so a code equal to the bin's
                        ' lower boundary is averaged here even though the histogram put it in the
                        ' next bin.
                        If lngReceiveCode <= 周波数分布参照テーブル(maxIndex - 1) And lngReceiveCode >= 周波数分布参照テーブル(maxIndex) Then
                            dblData = dblData + 24000000 / lngReceiveCode
                            k = k + 1
                        End If
                    Next
                    ' This is the mean of 24,000,000 / code over the samples in the peak bin. k is
                    ' reused here as the sample count.
                    txt計測結果.Text = dblData / k
                End If

            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub cmd波高計測_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd波高計測.Click

            Call ButtonsOperation(False)
            sts通信ステータス = enum画面.波高計測
            Try
                Call Me.SendAndReceiveViaBulkTransfers(txt波高Send.Text)

            Catch ex As Exception
                Throw
            End Try

        End Sub


    End Class
End Namespace
