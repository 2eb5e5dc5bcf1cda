Imports PCmeasure.WinUsbDemo

''' <summary>
''' Each job of the form, used as a user does, against the stand-in board.
''' </summary>
Public Class BoardJobTests
    Inherits FormFixture

    <Fact>
    Public Sub SettingRunSetsTheBoardsOutputFrequency()
        Click(Form.TabPage1, Form.cmd正弦波出力)

        ' A frequency word of 10737 gives 10737 × 25 000 000 / 2^28 ≈ 999.961 Hz; precision 2
        ' compares both values rounded to two decimals.
        Assert.Equal(999.96, SimulatedBoard.OutputFrequency, 2)
        Assert.False(SimulatedBoard.Stopped)
        Assert.Equal("バルクアウト転送に成功しました.", Form.lstResults.Items(Form.lstResults.Items.Count - 1))
    End Sub

    <Fact>
    Public Sub SweepSendsOneToTheHighestFrequencyAndBack()
        SimulatedBoard.FrequencySettings.Clear()

        Click(Form.TabPage1, Form.cmd正弦波出力1000回)

        ' Each completed pair of frequency-register writes adds one entry; 10995 and 11 are the
        ' words for about 1024.0 Hz and 1.02 Hz.
        Assert.Equal(2048, SimulatedBoard.FrequencySettings.Count)
        Assert.Equal(10995, SimulatedBoard.FrequencySettings.Max())
        Assert.Equal(11, SimulatedBoard.FrequencySettings.Last())
    End Sub

    <Fact>
    Public Sub FrequencyMeasurementFindsTheOutputFrequency()
        Click(Form.TabPage1, Form.cmd正弦波出力)
        Dim command As String = Form.txt周波数計測送信コマンド.Text
        Form.txt計測待機.Text = ""
        Assert.Equal(command, Form.txt周波数計測送信コマンド.Text)
        Form.txt計測結果.Text = ""

        Click(Form.TabPage2, Form.cmd周波数計測開始)
        PumpUntil(Function() Form.txt計測結果.Text <> "")

        ' Every word in the 70 reply is round(24 000 000 / 999.96) = 24 001 counts, and 24 000 000
        ' / 24 001 gives back 999.96.
        Assert.Equal(999.96, CDbl(Form.txt計測結果.Text), 2)
        Assert.Equal("6000", Form.txtHex最多.Text)
        Assert.Equal(1, Form.grp周波数データ分布.GraphPane.CurveList.Count)

        ' With the output in reset the counter sees no period.
        Form.chkReset.Checked = True
        Click(Form.TabPage1, Form.cmd正弦波出力)
        Form.txt計測結果.Text = ""
        Click(Form.TabPage2, Form.cmd周波数計測開始)
        PumpUntil(Function() Form.txt計測結果.Text <> "")

        ' With RESET set the board answers 70 with a frame that holds no period words at all,
        ' which the form shows as データなし.
        Assert.Equal("データなし", Form.txt計測結果.Text)
        Assert.Equal("データなし", Form.txtHex最多.Text)

        ' At 10 MHz every period counts 2, which lies in no plotted bin.
        Form.chkReset.Checked = False
        Form.txtFreq.Text = "10000000"
        Click(Form.TabPage1, Form.cmd正弦波出力)
        Form.txt計測結果.Text = ""
        Form.txtHex最多.Text = ""
        Click(Form.TabPage2, Form.cmd周波数計測開始)
        PumpUntil(Function() Form.txt計測結果.Text <> "")

        Assert.Equal("データなし", Form.txt計測結果.Text)
        Assert.Equal("データなし", Form.txtHex最多.Text)
    End Sub

    <Fact>
    Public Sub WaveHeightMeasurementCorrectsTheReading()
        Click(Form.TabPage1, Form.cmd正弦波出力)
        Form.txt波高ResultHex.Text = ""

        Click(Form.TabPage3, Form.cmd波高計測)
        PumpUntil(Function() Form.txt波高ResultHex.Text <> "")

        ' Command 30 reads the peak at gain 1: 800 = &H0320.
        Assert.Equal("0320", Form.txt波高ResultHex.Text)
        Dim a As Double = 0.00000017941680096696338, b As Double = 0.0029669621273166803, c As Double = 0.09703285845588233
        ' The displayed value is the reading passed through a quadratic. With x = 800 it is 0.1148
        ' + 2.3736 + 0.0970 ≈ 2.585.
        Assert.Equal((a * 800 ^ 2 + b * 800 + c).ToString("##0.000"), Form.txt波高Result.Text)

        Form.chkPRSET.Checked = True
        Form.txtPRESTIME.Text = "100"
        ' 508 then 500 sets and clears the peak-hold reset, 10 followed by 0064 adds 100 µs of
        ' capture time, and 30 reads the peak. Emptying the time box keeps the last command that
        ' was built.
        Assert.Equal("<508><500><100064><30>", Form.txt波高Send.Text)
        Form.txtPRESTIME.Text = ""
        Assert.Equal("<508><500><100064><30>", Form.txt波高Send.Text)
    End Sub

    <Fact>
    Public Sub FilterSweepPlotsGainAndPhase()
        Form.Controls.Find("txt下限周波数", True)(0).Text = "0.5"
        Form.Controls.Find("txt上限周波数", True)(0).Text = "4"
        Form.Controls.Find("txt計測密度倍率", True)(0).Text = "2"

        Click(Form.TabPage4, Form.cmdフィルタ特性計測開始)

        Dim pane As ZedGraph.GraphPane = Form.grpフィルタ特性.GraphPane
        Assert.Equal(2, pane.CurveList.Count)
        Dim gain As ZedGraph.CurveItem = pane.CurveList(0), phase As ZedGraph.CurveItem = pane.CurveList(1)
        Assert.True(phase.IsY2Axis)
        ' A range of 0.5 to 4 with factor 2 gives points at 500, 1000 and 2000 Hz.
        Assert.Equal(3, gain.Points.Count)
        For i As Integer = 0 To 2
            Dim f As Double = gain.Points(i).X
            Assert.Equal(500 * 2 ^ i, f)
            ' These are the gain and lag of a low-pass with a 1 kHz corner: 0.894, 0.707 and
            ' 0.447, and 26.6°, 45° and 63.4°. At 1000 Hz the 71 reply is about 3000 counts, one
            ' eighth of the 24 000-count period.
            Assert.InRange(gain.Points(i).Y, 1 / Math.Sqrt(1 + (f / 1000) ^ 2) - 0.005, 1 / Math.Sqrt(1 + (f / 1000) ^ 2) + 0.005)
            Assert.InRange(phase.Points(i).Y, Math.Atan(f / 1000) * 180 / Math.PI - 0.1, Math.Atan(f / 1000) * 180 / Math.PI + 0.1)
        Next

        Form.btnGraphClear.PerformClick()
        Assert.Equal(0, pane.CurveList.Count)

        ' Empty text, and a lower limit of 0 that would never grow, get a message and no sweep.
        Form.Controls.Find("txt下限周波数", True)(0).Text = ""
        Assert.Equal("計測に失敗しました。", ClickAndCloseMessage(Form.TabPage4, Form.cmdフィルタ特性計測開始))
        Form.Controls.Find("txt下限周波数", True)(0).Text = "0"
        Assert.Equal("計測に失敗しました。", ClickAndCloseMessage(Form.TabPage4, Form.cmdフィルタ特性計測開始))
        Assert.Equal(0, pane.CurveList.Count)
        Assert.True(Form.cmdフィルタ特性計測開始.Enabled)
    End Sub

    <Fact>
    Public Sub TestSendReachesTheBoardAndShowsTheReply()
        Form.chkTestSendAndRecive.Checked = False
        ' Body 402100 carries the AD9833 word &H2100. Its top two bits are 00, so it is a control
        ' word, and its bit &H100 sets RESET.
        Form.txtTestSendData.Text = "<402100>"
        Form.cmdTestSend.PerformClick()
        Assert.True(SimulatedBoard.Stopped)

        Form.chkTestSendAndRecive.Checked = True
        ' &H2000 clears RESET, so 30 is answered with the full peak, <300320>.
        Form.txtTestSendData.Text = "<402000><30>"
        Form.cmdTestSend.PerformClick()
        PumpUntil(Function() Form.txtResultValue.Text <> "")

        Assert.Equal("<300320>", Form.txtResultValue.Text)

        ' A command the board does not answer: the read times out.
        Form.txtTestSendData.Text = "<402000>"
        Form.cmdTestSend.PerformClick()
        ' With no reply queued the board read fails, and the form reports this message.
        PumpUntil(Function() Form.lstResults.Items.Contains("The attempt to read bulk data has failed."))

        Form.btnResultClear.PerformClick()
        Form.btnResultValueClear.PerformClick()
        Assert.Equal(0, Form.lstResults.Items.Count)
        Assert.Equal("", Form.txtResultValue.Text)
    End Sub
End Class
