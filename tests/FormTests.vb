''' <summary>
''' Tests the main form's live recalculations. Each test gets a freshly shown form from FormFixture,
''' changes text boxes or check boxes, and reads the derived fields straight back. So the form must
''' update them during the property change itself.
''' </summary>
Public Class FormTests
    Inherits FormFixture

    <Fact>
    Public Sub WindowOpensWithTheSettingsAndBothGraphs()
        Assert.Equal("25", Form.txtMasterClock.Text)
        Assert.Equal("1000", Form.txtFreq.Text)
        Assert.Equal("100", Form.txtWaitTimeToControl.Text)
        Assert.Equal("周波数[Hz]", Form.grp周波数データ分布.GraphPane.XAxis.Title.Text)
        Assert.Equal(ZedGraph.AxisType.Log, Form.grp周波数データ分布.GraphPane.XAxis.Type)
        Assert.Equal("フィルタ特性グラフ", Form.grpフィルタ特性.GraphPane.Title.Text)
        Assert.True(Form.grpフィルタ特性.GraphPane.Y2Axis.IsVisible)
    End Sub

    <Fact>
    Public Sub SineTabBuildsTheCommandFromFrequencyClockAndCheckBoxes()
        ' 1000 Hz on a 25 MHz clock gives 1000 × 2^28 / 25,000,000 ≈ 10737, which is 29F1 in hex.
        Assert.Equal("10737", Form.txtFreqHex.Text)
        Assert.Equal("29F1", Form.txtFreqHexBin.Text)
        Assert.Equal("<402000><100064><4069F14000>", Form.txtSendData.Text)
        ' Empty or non-numeric text leaves the command as it was.
        Form.txtWaitTimeToControl.Text = ""
        Form.txtFreq.Text = "x"
        Assert.Equal("<402000><100064><4069F14000>", Form.txtSendData.Text)
        ' Restores the defaults so the following steps start from the original command.
        Form.txtWaitTimeToControl.Text = "100"
        Form.txtFreq.Text = "1000"

        Form.chkReset.Checked = True
        Form.chkTriangle.Checked = True
        ' Reset and triangle alter only the first bracket, where 2000 becomes 2102.
        Assert.Equal("<402102><100064><4069F14000>", Form.txtSendData.Text)

        Form.chkControlOut.Checked = False
        ' Without control output, only the frequency bracket remains.
        Assert.Equal("<4069F14000>", Form.txtSendData.Text)

        ' 1 MHz: 268435 = 16 << 14 + 6291, the high half carries the bits above 14.
        Form.txtMasterClock.Text = "1"
        Assert.Equal("<4058934010>", Form.txtSendData.Text)
    End Sub

    <Fact>
    Public Sub WaveHeightCalibrationFitsTheThreePoints()
        ' The designer's points: 3FF → 3.32, 1FF → 1.66, 1 → 0.1.
        Assert.Equal("179.4168E-9", Form.txt波高補正a.Text)
        Assert.Equal("0.00297", Form.txt波高補正b.Text)
        Assert.Equal("0.09703", Form.txt波高補正c.Text)

        ' The points (2,4), (1,1) and (0,0) lie exactly on y = x², so a is 1 and b and c are zero.
        Form.txt波高補正X1.Text = "2"
        Form.txt波高補正Y1.Text = "4"
        Form.txt波高補正X2.Text = "1"
        Form.txt波高補正Y2.Text = "1"
        Form.txt波高補正X3.Text = "0"
        Form.txt波高補正Y3.Text = "0"
        Assert.Equal(1.0, CDbl(Form.txt波高補正a.Text), 9)
        Assert.Equal("0.00000", Form.txt波高補正b.Text)
        Assert.Equal("0.00000", Form.txt波高補正c.Text)

        ' A repeated X value leaves no single fit, and the fields then show letters instead of
        ' numbers.
        Form.txt波高補正X3.Text = "1"
        Assert.Equal("a", Form.txt波高補正a.Text)
        Assert.Equal("b", Form.txt波高補正b.Text)
        Assert.Equal("c", Form.txt波高補正c.Text)
    End Sub
End Class
