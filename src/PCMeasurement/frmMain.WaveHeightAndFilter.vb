' Handles the wave-height reading and its calibration, builds wave-height commands, runs a
' filter-characteristic frequency sweep and sends test commands. In the sweep, the click handler
' resets the shared record dat計測結果一回分, calls フィルタ特性計測1点分, and then spins on DoEvents until
' stsフィルタ特性計測状態 returns to 計測スタンバイ. Meanwhile the three reply handlers run in a fixed order:
' phase, then input voltage, then output voltage. Each one stores its reading in that record and
' sends the next command. Any handler that fails sets 計測失敗, and the sweep then stops. Finished
' points are collected in aryフィルタ特性計測結果 and plotted as two ZedGraph curves.
Namespace PCMeasurement

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "[enum]"
    '本プログラムで規定するフィルタ特性計測状態の定数
    Public Enum enumフィルタ特性計測状態
        計測スタンバイ = 0
        周波数変更 = 1
        位相差計測 = 2
        フィルタ入力電圧測定 = 3
        フィルタ出力電圧測定 = 4
        計測失敗 = 5
    End Enum

    ''' <summary>
    ''' These values are assigned to sts通信ステータス to mark which operation is running, as the sweep and
    ''' the test send do below.
    ''' </summary>
    Private Enum enum画面
        正弦波出力 = 0
        周波数計測 = 1
        波高計測 = 2
        フィルタ特性計測 = 3
        テスト送信 = 4
    End Enum
#End Region

#Region "[delegate]"
    Public Delegate Sub AnalizeReceiveDataDelegate(ByVal receiveData As String)
    Private Delegate Sub MarshalToForm(ByVal action As String, ByVal textToAdd As String)
    Private Delegate Sub ReadFromDeviceDelegate(ByVal pipeID As Byte, ByVal bufferLength As UInteger, ByRef buffer As Byte(), ByRef lengthTransferred As UInteger, ByRef success As Boolean)
#End Region

#Region "[画面]"

#End Region

#Region "[波高測定]"
    '波高検出処理
    Private Sub 波高演算(ByRef receiveText As String)
        ' A reply such as "<300100>" passes the "<3" check, gives shex "0100" and vhex 256. With
        ' a=0, b=1 and c=0 it shows 256.000.
        Dim Value As Double
        Dim vhex As Long
        Dim shex As String
        Try
            ' The buttons are re-enabled before any parsing, so this also happens for empty or
            ' unrecognized replies.
            ButtonsOperation(True)
            If receiveText.Length < 4 Then
                txtResultValue.Text = "受信データなし"
            Else
                '正常データ
                If receiveText.Substring(0, 2) = "<3" Then
                    shex = receiveText.Substring(3, 4)
                    vhex = Val("&h" & shex & "&")
                    txtResultValue.Text = "波高生データ=" & receiveText
                    txt波高ResultHex.Text = shex
                    '2次式補正
                    Value = 波高補正a * (vhex ^ 2) + 波高補正b * vhex + 波高補正c
                    txt波高Result.Text = Value.ToString("##0.000")
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    '波高補正設定
    ''' <summary>
    ''' Fits y = a*x^2 + b*x + c through three calibration points. The X boxes are hex and the Y
    ''' boxes decimal. Val turns empty or non-numeric text into 0.
    ''' </summary>
    Private Sub 波高補正計算()
        Try
            Dim x1 As Double = Val("&h" & txt波高補正X1.Text)
            Dim y1 As Double = Val(txt波高補正Y1.Text)
            Dim x2 As Double = Val("&h" & txt波高補正X2.Text)
            Dim y2 As Double = Val(txt波高補正Y2.Text)
            Dim x3 As Double = Val("&h" & txt波高補正X3.Text)
            Dim y3 As Double = Val(txt波高補正Y3.Text)
            ' Worked example: X boxes 1, 2, 3 (hex) and Y boxes 1, 4, 9 give a determinant of -2,
            ' a numerator of -2, and b and c numerators of 0. The fit is therefore a=1, b=0, c=0,
            ' that is y = x^2.
            Dim dDeterminant As Double

            '注行列式を用いた計算
            '連立方程式がa*(x^2)+b*x+c=yにおいてaを求めたい場合
            '
            'a= (y1*x2+y2*x3+y3*x1-x2*y3-x3*y1-x1*y2)/dDeterminant
            dDeterminant = -(x1 - x2) * (x2 - x3) * (x3 - x1)
            ' The determinant is zero whenever two X values are equal, which includes several
            ' boxes being empty, since each empty box reads as 0. The throw is caught just below
            ' this block.
            If dDeterminant <> 0 Then
                波高補正a = (y1 * x2 + y2 * x3 + y3 * x1 - x2 * y3 - x3 * y1 - x1 * y2) / dDeterminant
                波高補正b = ((x1 ^ 2) * y2 + (x2 ^ 2) * y3 + (x3 ^ 2) * y1 - y1 * (x2 ^ 2) - y2 * (x3 ^ 2) - y3 * (x1 ^ 2)) / dDeterminant
                波高補正c = ((x1 ^ 2) * x2 * y3 + (x2 ^ 2) * x3 * y1 + (x3 ^ 2) * x1 * y2 - y1 * x2 * (x3 ^ 2) - y2 * x3 * (x1 ^ 2) - y3 * x1 * (x2 ^ 2)) / dDeterminant
                txt波高補正a.Text = 波高補正a.ToString("##0.0000E0")
                txt波高補正b.Text = 波高補正b.ToString("##0.00000")
                txt波高補正c.Text = 波高補正c.ToString("##0.00000")
                波高補正演算許可フラグ = True
            Else
                Throw New ApplicationException("波高補正値が虚数解")
            End If
        Catch ex As Exception
            ' Any failure, including the zero-determinant throw, lands here. Only the boxes and
            ' the flag are reset; 波高補正a/b/c keep their previous values.
            txt波高補正a.Text = "a"
            txt波高補正b.Text = "b"
            txt波高補正c.Text = "c"
            波高補正演算許可フラグ = False
        End Try
    End Sub
    ''' <summary>
    ''' Each of the six boxes refits on every edit, so half-typed values are fitted too.
    ''' </summary>
    Private Sub txt波高補正X1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt波高補正X1.TextChanged
        波高補正計算()
    End Sub
    Private Sub txt波高補正Y1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt波高補正Y1.TextChanged
        波高補正計算()
    End Sub
    Private Sub txt波高補正X2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt波高補正X2.TextChanged
        波高補正計算()
    End Sub
    Private Sub txt波高補正Y2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt波高補正Y2.TextChanged
        波高補正計算()
    End Sub
    Private Sub txt波高補正X3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt波高補正X3.TextChanged
        波高補正計算()
    End Sub
    Private Sub txt波高補正Y3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt波高補正Y3.TextChanged
        波高補正計算()
    End Sub
    ''' <summary>
    ''' Builds the wave-height command into txt波高Send. With chkPRSET unchecked the command is just
    ''' "&lt;30&gt;".
    ''' </summary>
    Private Sub 波高補正電文作成()
        Dim sSendData As String
        Try
            If chkPRSET.Checked Then
                ' Empty or non-numeric text leaves the command unchanged.
                If Not IsNumeric(txtPRESTIME.Text) Then Exit Sub
                sSendData = "<508><500><10"
                ' The hex is padded to four digits: 100 gives "0064", so the command is
                ' "<100064>". Only the low four digits remain, so 70000 (11170 hex) gives "1170".
                sSendData = sSendData & Microsoft.VisualBasic.Right("0000" & Hex(CInt(txtPRESTIME.Text)), 4) & ">"
            Else
                sSendData = ""
            End If
            sSendData = sSendData & "<30>"
            txt波高Send.Text = sSendData
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub txtPRESTIME_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRESTIME.TextChanged
        波高補正電文作成()
    End Sub
    Private Sub chkPRSET_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPRSET.CheckedChanged
        波高補正電文作成()
    End Sub

#End Region

#Region "[フィルタ特性測定]"
    ''' <summary>
    ''' One sweep point: the frequency in Hz, the value from the phase reply, and the raw input and
    ''' output readings.
    ''' </summary>
    Public Structure struct計測一回分
        Dim 周波数 As Double
        Dim 位相 As Double
        Dim フィルタ入力電圧 As Double
        Dim フィルタ出力電圧 As Double
    End Structure


    ''' <summary>
    ''' Each sweep adds two new curves rather than replacing the old ones, so the graph grows until
    ''' it is cleared here.
    ''' </summary>
    Private Sub btnGraphClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGraphClear.Click
        Me.grpフィルタ特性.GraphPane.CurveList.Clear()
        Me.grpフィルタ特性.Invalidate()
    End Sub

    Private Sub cmdフィルタ特性計測開始_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdフィルタ特性計測開始.Click
        Try
            Dim lowerF As Double
            Dim higherF As Double
            Dim rate As Double
            If Not (IsNumeric(txt下限周波数.Text) And IsNumeric(txt上限周波数.Text) And IsNumeric(txt計測密度倍率.Text)) Then
                MsgBox("計測周波数と計測密度倍率には数値を入力してください。", _
                       MsgBoxStyle.Critical, "計測に失敗しました。")
                Exit Sub
            End If
            ' The boxes are in kHz and are converted to Hz here.
            lowerF = CDbl(txt下限周波数.Text) * 1000
            higherF = CDbl(txt上限周波数.Text) * 1000
            rate = CDbl(txt計測密度倍率.Text)
            ' The frequency grows by multiplication, so a rate of 1 or less, or a lower limit of 0
            ' or less, would never pass the upper limit. Equal limits give a single point.
            If rate <= 1 Then
                MsgBox("計測密度は1以上のでなければ計測できません。", _
                       MsgBoxStyle.Critical, "計測に失敗しました。")
                Exit Sub
            ElseIf lowerF <= 0 Then
                MsgBox("計測下限周波数は0より大きくなければ計測できません。", _
                       MsgBoxStyle.Critical, "計測に失敗しました。")
                Exit Sub
            ElseIf higherF < lowerF Then
                MsgBox("計測下限周波数は計測上限周波数を下回ってはいけません。", _
                       MsgBoxStyle.Critical, "計測に失敗しました。")
                Exit Sub
            End If
            ' From here the buttons stay disabled until the sweep ends, either by failure or after
            ' plotting.
            ButtonsOperation(False)
            sts通信ステータス = enum画面.フィルタ特性計測
            ' Only the result list is reset for a new sweep; earlier curves stay on the graph.
            aryフィルタ特性計測結果.Clear()
            ' Example: lower 1, upper 10, rate 2 measures 1000, 2000, 4000 and 8000 Hz, then 16000
            ' ≥ 10000 ends the loop. A frequency equal to the upper limit is measured only when it
            ' is the first point.
            Do
                txtResultValue.Text = txtResultValue.Text & "計測対象周波数=" & lowerF & vbCrLf
                ' The reply handlers fill this shared form-level record. Zeroing it first means
                ' any reading not received stays 0.
                dat計測結果一回分.周波数 = lowerF
                dat計測結果一回分.フィルタ出力電圧 = 0
                dat計測結果一回分.フィルタ入力電圧 = 0
                dat計測結果一回分.位相 = 0
                フィルタ特性計測1点分()

                '測定ステータス終了まで待機
                Do Until stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測スタンバイ
                    Application.DoEvents()
                    'もし失敗していたら終了
                    If stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗 Then
                        txtResultValue.Text = txtResultValue.Text & "計測に失敗したので処理を中断しました。"
                        ButtonsOperation(True)
                        Exit Sub
                    End If
                Loop
                '1点計測完了 → 配列に追加
                aryフィルタ特性計測結果.Add(dat計測結果一回分)

                '次の計測ポイント設定
                lowerF = lowerF * rate
                If lowerF >= higherF Then Exit Do
            Loop

            'グラフ描画
            Dim mylist As New ZedGraph.PointPairList()
            Dim phaseList As New ZedGraph.PointPairList()
            Dim myCurve As ZedGraph.LineItem
            Dim rec As struct計測一回分
            Dim dPhaseDegree As Double = 0
            Dim dTrans As Double = 0
            For Each rec In aryフィルタ特性計測結果
                ' Points whose raw output reading is 12 or less, or whose input reading is 0, are
                ' left out of both curves.
                If (rec.フィルタ出力電圧) > 12 And rec.フィルタ入力電圧 > 0 Then
                    Try
                        ' When 位相 is 0, dPhaseDegree keeps the previous point's value (0 for the first
                        ' point). Example: 周波数 1000 and 位相 1000 give 360.
                        If rec.位相 > 0 Then
                            dPhaseDegree = (rec.周波数 / rec.位相) * 360
                        End If
                    Catch ex As Exception
                    End Try
                    ' This is a ratio of raw readings, e.g. 200 / 400 = 0.5.
                    dTrans = (rec.フィルタ出力電圧) / (rec.フィルタ入力電圧)
                    mylist.Add(rec.周波数, dTrans)
                    phaseList.Add(rec.周波数, dPhaseDegree)
                End If
            Next

            ' The transfer-ratio curve uses the left Y axis. The phase curve below uses the right
            ' one.
            myCurve = grpフィルタ特性.GraphPane.AddCurve("", mylist, Color.Black, ZedGraph.SymbolType.Diamond)
            With myCurve
                .Color = Color.MediumOrchid
                .Line.Fill = New ZedGraph.Fill(Color.Goldenrod, Color.Transparent, 90.0F)
                .Line.Width = 3
                .Line.SmoothTension = 0.5      'ラインの滑らかさ。
                .Line.IsSmooth = True
                .Line.IsAntiAlias = True
                .Symbol.IsVisible = True
                .Symbol.Fill = New ZedGraph.Fill(Color.White)
                .Symbol.Size = 10
            End With

            myCurve = grpフィルタ特性.GraphPane.AddCurve("", phaseList, Color.Black, ZedGraph.SymbolType.Square)
            With myCurve
                .Color = Color.Purple
                .Line.Fill = New ZedGraph.Fill(Color.Yellow, Color.Transparent, 90.0F)
                .Line.Width = 3
                .Line.SmoothTension = 0.5      'ラインの滑らかさ。
                .Line.IsSmooth = True
                .Line.IsAntiAlias = True
                .Symbol.IsVisible = True
                .Symbol.Fill = New ZedGraph.Fill(Color.White)
                .Symbol.Size = 10
                .IsY2Axis = True               '右のY軸を使用
            End With
            ' This rescales the axes to fit all the curves now on the pane.
            grpフィルタ特性.RestoreScale(grpフィルタ特性.GraphPane)
            ButtonsOperation(True)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    '計測１点単位
    Private Sub フィルタ特性計測1点分()
        Try
            '周波数設定
            txtFreq.Text = dat計測結果一回分.周波数
            '位相差計測
            stsフィルタ特性計測状態 = enumフィルタ特性計測状態.位相差計測
            SendAndReceiveViaBulkTransfers(txtSendData.Text + "<1001F4><7F><10FFFF><71>")
        Catch ex As Exception
            ' The state is marked failed before rethrowing, so the sweep cannot go on treating
            ' this point as pending.
            stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
            Throw
        End Try
    End Sub

    Private Sub 位相差計測受信(ByRef receiveText As String)
        Try
            Dim dwHex As Long       '波高
            Dim dTotalValue As Double
            Dim count As Integer
            Dim iPartCount As Integer
            Dim sHex As String
            Dim MastClk As Double
            If receiveText.Length < 4 Then
                txtResultValue.Text = txtResultValue.Text & "位相差計測受信データなし" & vbCrLf
                stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
                Exit Sub
            Else
                '正常データ
                If receiveText.Substring(0, 3) = "<71" Then
                    ' The payload after "<71" is a run of 8-hex-digit fields, and the loop ends at
                    ' the field that starts with ">".
                    count = 0
                    iPartCount = 0
                    dTotalValue = 0
                    MastClk = 0
                    Do
                        sHex = receiveText.Substring(iPartCount * 8 + 3, 8)
                        '>の場合はデータ終了
                        If sHex.Substring(0, 1) = ">" Then Exit Do
                        iPartCount = iPartCount + 1
                        dwHex = Val("&h" & sHex & "&")
                        'その計測期間中の最初のデータをマスタークロックとみなす
                        If iPartCount = 1 Then MastClk = dwHex
                        'マスタークロックの1/2倍から2倍の範囲のデータのみ平均に採用する
                        If (MastClk / 2) < dwHex And (MastClk * 2) > dwHex Then
                            'データ数加算
                            dTotalValue = dTotalValue + dwHex
                            count = count + 1
                        End If
                    Loop
                    txtResultValue.Text = txtResultValue.Text & "位相差計測データ数=" & iPartCount.ToString & vbCrLf
                    txtResultValue.Text = txtResultValue.Text & "dTotalValue=" & dTotalValue.ToString & " count=" & count.ToString & vbCrLf
                    If count > 0 Then
                        ' Example: fields 00005DC0, 00005DC0 and 0000BB80 (24000, 24000 and
                        ' 48000). Here 48000 is not below 2 × 24000, so it is rejected. The
                        ' average is 24000, and 24000000 / 24000 gives 1000.
                        dat計測結果一回分.位相 = 24000000 / (dTotalValue / count)
                    Else
                        dat計測結果一回分.位相 = 0
                    End If
                    txtResultValue.Text = txtResultValue.Text & "位相差=" & dat計測結果一回分.位相.ToString & "Hz" & vbCrLf
                Else
                    txtResultValue.Text = txtResultValue.Text & "位相差計測受信データなし:" & receiveText & vbCrLf
                    stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
                    Exit Sub
                End If
            End If

            '入力電圧測定
            stsフィルタ特性計測状態 = enumフィルタ特性計測状態.フィルタ入力電圧測定
            ' This is the second step; its "<30" reply goes to フィルタ入力電圧計測受信.
            SendAndReceiveViaBulkTransfers("<508><100064><500><10FFFF><30>")

        Catch ex As Exception
            stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The third step. A reply such as "&lt;300190&gt;" stores 400 and sends "&lt;31&gt;". A reply
    ''' without the "&lt;30" prefix sets 計測失敗 without logging a message.
    ''' </summary>
    Private Sub フィルタ入力電圧計測受信(ByRef receiveText As String)
        Try
            Dim shex As String      '波高
            If receiveText.Length < 4 Then
                txtResultValue.Text = txtResultValue.Text & "フィルタ入力電圧測定受信データなし" & vbCrLf
                stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
            Else
                '正常データ
                If receiveText.Substring(0, 3) = "<30" Then
                    shex = receiveText.Substring(3, 4)
                    dat計測結果一回分.フィルタ入力電圧 = Val("&h" & shex & "&")
                    txtResultValue.Text = txtResultValue.Text & "フィルタ入力電圧=" & dat計測結果一回分.フィルタ入力電圧.ToString & ":" & receiveText & vbCr
                    '出力電圧測定
                    stsフィルタ特性計測状態 = enumフィルタ特性計測状態.フィルタ出力電圧測定
                    SendAndReceiveViaBulkTransfers("<31>")
                Else
                    stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
                End If
            End If


        Catch ex As Exception
            stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The last step. "&lt;3100C8&gt;" stores 200, which paired with an input of 400 plots as a 0.5
    ''' ratio. Setting 計測スタンバイ releases the click handler's wait loop.
    ''' </summary>
    Private Sub フィルタ出力電圧計測受信(ByRef receiveText As String)
        Try
            Dim shex As String      '波高
            If receiveText.Length < 4 Then
                txtResultValue.Text = txtResultValue.Text & "フィルタ出力電圧測定受信データなし" & vbCrLf
                stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
            Else
                '正常データ
                If receiveText.Substring(0, 3) = "<31" Then
                    shex = receiveText.Substring(3, 4)
                    dat計測結果一回分.フィルタ出力電圧 = Val("&h" & shex & "&")
                    txtResultValue.Text = txtResultValue.Text & "フィルタ出力電圧=" & dat計測結果一回分.フィルタ出力電圧.ToString & ":" & receiveText & vbCrLf & vbCrLf
                    stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測スタンバイ
                Else
                    stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
                End If
            End If

        Catch ex As Exception
            stsフィルタ特性計測状態 = enumフィルタ特性計測状態.計測失敗
            Throw
        End Try
    End Sub
#End Region

#Region "[ テスト送信]"
    ''' <summary>
    ''' Depending on the checkbox, it either sends and waits for a reply or only sends. The buttons
    ''' are re-enabled as soon as that call returns.
    ''' </summary>
    Private Sub cmdTestSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTestSend.Click
        ButtonsOperation(False)
        sts通信ステータス = enum画面.テスト送信
        If chkTestSendAndRecive.Checked Then
            SendAndReceiveViaBulkTransfers(txtTestSendData.Text)
        Else
            SendViaBulkTransfers(txtTestSendData.Text)
        End If
        ButtonsOperation(True)
    End Sub
#End Region

#Region "[ 普通の処理]"
    Private Sub txtMasterClock_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMasterClock.TextChanged
        MakeFreqSendMessage()
    End Sub

    Private Sub btnResultClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResultClear.Click
        lstResults.Items.Clear()
    End Sub

    Private Sub btnResultValueClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResultValueClear.Click
        txtResultValue.Text = ""
    End Sub

    Private Sub cmd正弦波出力1000回_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd正弦波出力1000回.Click
        cmd1000SendCommand_Click()
    End Sub
#End Region
End Class
End Namespace
