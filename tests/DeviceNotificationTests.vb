Imports PCmeasure.WinUsbDemo

''' <summary>
''' Device removed and attached through the stand-in's WM_DEVICECHANGE, and closing the window.
''' </summary>
Public Class DeviceNotificationTests
    Inherits FormFixture

    Private Function CommandButtons() As Button()
        Return {Form.cmd正弦波出力, Form.cmd正弦波出力1000回, Form.cmd周波数計測開始, Form.cmd波高計測, Form.cmdフィルタ特性計測開始, Form.cmdTestSend}
    End Function

    Private Function LastResult() As String
        Return Form.lstResults.Items(Form.lstResults.Items.Count - 1).ToString()
    End Function

    <Fact>
    Public Sub DetachDisablesAndAttachEnablesTheCommands()
        ' While the board is detached, CreateFile gives an invalid handle, so each command reports
        ' that no device was found. Finally re-attaches the board so later tests still have it.
        SimulatedBoard.Detach()
        Try
            Click(Form.TabPage1, Form.cmd正弦波出力)
            Assert.Equal("デバイスが見つかりませんでした.", LastResult())
            ' No reply comes, so the measurements give the buttons back and a sweep stops.
            Click(Form.TabPage2, Form.cmd周波数計測開始)
            Assert.All(CommandButtons(), Sub(b) Assert.True(b.Enabled))
            Click(Form.TabPage4, Form.cmdフィルタ特性計測開始)
            Assert.EndsWith("計測に失敗したので処理を中断しました。", Form.txtResultValue.Text)
        Finally
            SimulatedBoard.Attach()
        End Try
        Click(Form.TabPage1, Form.cmd正弦波出力)
        Try
            ' Detach sends DBT_DEVICEREMOVECOMPLETE to the form through Invoke on its own thread,
            ' so the list and the buttons have already changed when Detach returns.
            SimulatedBoard.Detach()
            Assert.Equal("デバイスが切断されました.", LastResult())
            Assert.All(CommandButtons(), Sub(b) Assert.False(b.Enabled))
        Finally
            SimulatedBoard.Attach()
        End Try
        Assert.Equal("デバイスが接続されました.", LastResult())
        Assert.All(CommandButtons(), Sub(b) Assert.True(b.Enabled))

        Form.lstResults.Items.Clear()
        Form.txtFreq.Text = "2000"
        Click(Form.TabPage1, Form.cmd正弦波出力)
        Assert.Equal("デバイスが見つかりました:", Form.lstResults.Items(0))
        ' The word 21 475 gives 21 475 × 25 000 000 / 2^28 ≈ 2000.015 Hz, which is 2000.02 at two
        ' decimals.
        Assert.Equal(2000.02, SimulatedBoard.OutputFrequency, 2)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheSettingsAndReleasesTheDevice()
        Click(Form.TabPage1, Form.cmd正弦波出力)
        Dim window As IntPtr = Form.Handle
        ' Counted after the first command has opened a WinUSB handle; closing the form must free
        ' exactly one.
        Dim openHandles As Integer = NativeMethods.OpenWinUsbHandles.Count
        Form.txtMasterClock.Text = "20"
        Form.txtFreq.Text = "440"
        Form.txtWaitTimeToControl.Text = "300"
        Form.txtTestSendData.Text = "<31>"

        Form.Close()
        Try
            ' Reload rereads the stored values, so the asserts check what Close saved; Reset in
            ' Finally restores the defaults for other tests.
            Global.PCmeasure.Settings.Default.Reload()
            Assert.Equal("20", Global.PCmeasure.Settings.Default.MasterClock)
            Assert.Equal("440", Global.PCmeasure.Settings.Default.Freqency)
            Assert.Equal("300", Global.PCmeasure.Settings.Default.WaitTime)
            Assert.Equal("<31>", Global.PCmeasure.Settings.Default.TestData)
        Finally
            Global.PCmeasure.Settings.Default.Reset()
        End Try
        Assert.Equal(openHandles - 1, NativeMethods.OpenWinUsbHandles.Count)
        ' SimulatedBoard.NotifiedWindows is keyed by notification handle, so a window that was
        ' unregistered no longer appears among its values.
        Assert.DoesNotContain(window, SimulatedBoard.NotifiedWindows.Values)
    End Sub
End Class
