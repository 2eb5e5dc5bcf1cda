' Program entry: creates the measurement form, keeps it in the shared field frmMy, and runs the
' Windows message loop on it.
Option Strict On
Namespace WinUsbDemo
Public Class TransistorMeasureMain
    '共通のフォーム用変数
    Friend Shared frmMy As PCMeasurement.frmMain

    '初期処理
    Public Shared Sub Main()

        'フォームをロード
        frmMy = New PCMeasurement.frmMain()

        'フォームをWindows標準のメッセージループに渡す
        Call System.Windows.Forms.Application.Run(frmMy)
    End Sub
End Class
End Namespace
