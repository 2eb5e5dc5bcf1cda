Option Strict Off
Option Explicit On

Imports PCmeasure.WinUsbDemo

Namespace PCMeasurement
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	'Windows フォーム デザイナで必要です。

	Public WithEvents lstResults As System.Windows.Forms.ListBox
	Public WithEvents cmd正弦波出力 As System.Windows.Forms.Button

#Region "Member"
	Private deviceNotificationHandle As IntPtr

	'USB制御用
	Dim myDeviceDetected As Boolean = False
	Private myDeviceManagement As New DeviceManagement
	Dim myDevicePathName As String = ""
	Dim myWinUsbDevice As New WinUsbDevice
	Friend frmMy As frmMain
	Private Const TRANS_MEASURE_GUID_STRING As String = "{E4A51050-0033-4c8d-9DED-730ABD2CDBB0}"

	Private sts通信ステータス As enum画面
	''' <summary>
	''' The array starts as Nothing, so indexing it before a table is assigned throws a
	''' NullReferenceException.
	''' </summary>
	Private 周波数分布参照テーブル As UInt64()
	Private 波高補正演算許可フラグ As Boolean = False
	Private 波高補正a As Double = 0
	Private 波高補正b As Double = 0
	Private 波高補正c As Double = 0

	Private reciveTemp As String = ""
	Private nextRead As Boolean = False

	Private str受信電文 As String = ""

	''' <summary>
	''' The filter-characteristic measurement state starts in standby.
	''' </summary>
	Private stsフィルタ特性計測状態 As enumフィルタ特性計測状態 = enumフィルタ特性計測状態.計測スタンバイ
	Private aryフィルタ特性計測結果 As New ArrayList()


	''' <summary>
	''' Being a structure, this holds default field values until it is filled.
	''' </summary>
	Private dat計測結果一回分 As struct計測一回分
#End Region

	''' <summary>
	''' InitializeComponent must run first so the WithEvents controls exist before anything uses
	''' them.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Child components are released only on an explicit Dispose, not during finalization.
		If Disposing Then
			If Not components Is Nothing Then components.Dispose()
		End If
		' The base Form cleanup runs on both paths.
		MyBase.Dispose(Disposing)
	End Sub
End Class
End Namespace
