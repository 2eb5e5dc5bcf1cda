Option Strict Off
Option Explicit On

Imports PCmeasure.WinUsbDemo
Imports ZedGraph

Namespace PCMeasurement
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	'Windows フォーム デザイナで必要です。

	Public WithEvents lstResults As System.Windows.Forms.ListBox
	Public WithEvents cmd正弦波出力 As System.Windows.Forms.Button

#Region "Member"
	''' <summary>
	''' Holds IntPtr.Zero until a handle is stored in it.
	''' </summary>
	Private deviceNotificationHandle As IntPtr

	'USB制御用
	Dim myDeviceDetected As Boolean = False
	''' <summary>
	''' These field initializers run inside New, after the base constructor and before
	''' InitializeComponent. The USB objects therefore exist before any control is created.
	''' </summary>
	Private myDeviceManagement As New DeviceManagement
	Dim myDevicePathName As String = ""
	Dim myWinUsbDevice As New WinUsbDevice
	''' <summary>
	''' Nothing until assigned. This declaration does not point it at the current instance.
	''' </summary>
	Friend frmMy As frmMain
	Private Const TRANS_MEASURE_GUID_STRING As String = "{E4A51050-0033-4c8d-9DED-730ABD2CDBB0}"

	Private sts通信ステータス As enum画面
	''' <summary>
	''' No array is allocated here, so it stays Nothing until one is assigned. Indexing it earlier
	''' throws.
	''' </summary>
	Private 周波数分布参照テーブル As UInt64()
	''' <summary>
	''' The flag starts False and the three coefficients start at zero until they are assigned
	''' elsewhere.
	''' </summary>
	Private 波高補正演算許可フラグ As Boolean = False
	Private 波高補正a As Double = 0
	Private 波高補正b As Double = 0
	Private 波高補正c As Double = 0

	''' <summary>
	''' Starts as an empty string, not Nothing, so appending or measuring length works before the
	''' first assignment.
	''' </summary>
	Private reciveTemp As String = ""
	Private nextRead As Boolean = False

	Private str受信電文 As String = ""

	''' <summary>
	''' Set explicitly to the standby state, so the filter-response run starts there rather than at
	''' whatever member the enum defaults to.
	''' </summary>
	Private stsフィルタ特性計測状態 As enumフィルタ特性計測状態 = enumフィルタ特性計測状態.計測スタンバイ
	''' <summary>
	''' Untyped ArrayList, so every element comes back as Object and must be cast by whoever reads
	''' it.
	''' </summary>
	Private aryフィルタ特性計測結果 As New ArrayList()


	''' <summary>
	''' Structure field declared without New. It starts with every member at its default value, and
	''' assigning it copies the whole value.
	''' </summary>
	Private dat計測結果一回分 As struct計測一回分
#End Region

	''' <summary>
	''' Controls are Nothing until InitializeComponent returns, so no code touching them may run
	''' earlier in this constructor.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' Releases only the designer's components container, and only when called from Dispose
	''' (Disposing is True). MyBase.Dispose runs on both paths, so the form's own handle is always
	''' released.
	''' </summary>
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
End Class
End Namespace
