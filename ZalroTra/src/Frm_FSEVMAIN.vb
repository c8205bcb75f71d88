' Declares the controls, constants and form-level state of a Windows form: page buttons with a
' scroll bar and label, split containers, two binary graph cells, an event graph, event grids with
' their columns, and a CSV save dialog. This part holds only declarations, the constructor and
' disposal. The constructor calls InitializeComponent, which creates the controls before any other
' member touches them. Sentinel constants seed the cursor and start-position values, and the
' running minimum and maximum fields for the value and wave series start at opposite extremes. Two
' user32 imports give access to the window's system menu.
Imports C1.Win.C1FlexGrid.C1FlexGrid
Imports System.Windows.Forms.DataVisualization.Charting
Imports CyteVik.Usc_BinaryGraph
''' <summary>
''' メインフォーム
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_FSEVMAIN
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The scroll bar, label and page buttons are private WithEvents fields, so only handlers in
    ''' this class can attach to their events.
    ''' </summary>
    Private WithEvents Hsc_PageDataRecNum As System.Windows.Forms.HScrollBar
    Private WithEvents Lbl_PageDataRecNum As System.Windows.Forms.Label
    Private WithEvents Btn_PageBackLarge As System.Windows.Forms.Button
    Private WithEvents Btn_PageForwardLarge As System.Windows.Forms.Button
    Private WithEvents Btn_PageBackSmall As System.Windows.Forms.Button
    Private WithEvents Btn_PageForwardSmall As System.Windows.Forms.Button
    Private WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Friend makes these fields reachable from other code in the same assembly, and WithEvents
    ''' lets Handles clauses attach to their events.
    ''' </summary>
    Friend WithEvents Spc_EventData As System.Windows.Forms.SplitContainer
    Friend WithEvents Spc_EventGraph As System.Windows.Forms.SplitContainer
    Friend WithEvents Usc_EventGraphCell_Value As CyteVik.Usc_BinaryGraphCell
    Friend WithEvents Usc_EventGraphCell_Wave As CyteVik.Usc_BinaryGraphCell
    Friend WithEvents Dgv_EventType As System.Windows.Forms.DataGridView
    Friend WithEvents Dgv_EventCount As System.Windows.Forms.DataGridView
    Friend WithEvents Lbl_EventList As System.Windows.Forms.Label
    Friend WithEvents Lbl_EventCount As System.Windows.Forms.Label
    Friend WithEvents Usc_GraphMain As ZalroTra.Usc_EventGraph
    Friend WithEvents Col_EventName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_EventAllCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Time As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_Index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sfd_CsvOut As System.Windows.Forms.SaveFileDialog


#Region "定数宣言（モジュールレベル）"

    ''' <summary>
    ''' The default page size is 100 records. The two -1 constants that follow lie outside any
    ''' zero-based index, so they can be told apart from a real start or cursor position.
    ''' </summary>
    Private Const CONST_PAGE_DATA_REC_INIT As Integer = 100
    '前回状態が無かったとき

    Private Const CONST_FILE_DATA_STA_INIT As Integer = -1
    'ファイルデータの初期開始位置

    Private Const CONST_CURSOR_POSITION_INIT As Integer = -1
    'カーソル位置をGRAPHCTRLに渡せる様に格納する変数（ｲﾝﾃﾞｯｸｽ描画時は使われない）

    Private Const CONST_FORMAT_GRAPH_NUM As String = "###0.00000"
    'グラフ数値軸

    '2020/10/07 メモリ不足のため、変数追加 start
    Private Const CONST_MAX As String = "MAX:"
    ''' <summary>
    ''' The graph number format ###0.00000 above always shows at least one integer digit and exactly
    ''' five decimals, so 1.5 prints as 1.50000 and 0.123456 rounds to 0.12346.
    ''' </summary>
    Private Const CONST_MIN As String = "MIN:"
    ''' <summary>
    ''' SC_CLOSE is the system-menu command identifier of Close. With MF_BYCOMMAND (zero),
    ''' RemoveMenu treats nPosition as that identifier rather than as an item position.
    ''' </summary>
    Public Const SC_CLOSE As Integer = &HF060
    Public Const MF_BYCOMMAND As Integer = &H0
    ''' <summary>
    ''' With bRevert 0, GetSystemMenu returns a handle to the window's system menu for modification,
    ''' which RemoveMenu below then edits.
    ''' </summary>
    Public Declare Function GetSystemMenu Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    Public Declare Function RemoveMenu Lib "user32.dll" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    '2020/10/07 メモリ不足のため、変数追加 end


#End Region
#Region "変数宣言（モジュールレベル）"

    'プログラム実行モード(1:解析　2:直接入力)  2020.02.06


    'データが格納されているファルダ名 

    'データが格納されているCSVファイル名[解析時]

    'データが格納されているCSVファイル名[発生時]

    'パラメータデータの長さ[発生時]

    Protected Ary_DataFile() As Cls_CSALDATF = {}
    'データファイルオブジェクト配列(ｲﾝﾃﾞｯｸｽ描画時は使われない)
    Protected Ary_GraphData() As DataSet = {}
    '上記のデータ配列の数

    Protected Ary_EventAllData() As DataSet = {}
    '発生状況Dgvデータ

    '1頁表示するデータの数

    'ファイルデータ開始位置

    ' '' '2012/06/27 スクロールターゲット用　追加ここから
    Private _CursorPos As Integer = CONST_CURSOR_POSITION_INIT
    'カーソル位置保存変数
    'カーソル位置残す様   2012/11/16
    '' '2012/06/27　追加ここまで

    Private _Flg_InitSync As Boolean = False
    '初期同期表示用フラグ

    Private _instance_Frm_FSFSEVMAIN As Frm_FSFSEVMAIN
#End Region



#Region "変数宣言（グラフデータ系）"
    ''' <summary>
    ''' A Const without an access modifier inside a class is Private, as are the Dim fields further
    ''' down.
    ''' </summary>
    Const CONST_ENTER_LEN As Integer = 2           'Addr:65182 Addr:65409
    Const CONST_FILENAME_LEN As Integer = 14       'Addr:65169-65182
    Const CONST_HEADER_LEN As Integer = 64         'Addr:65025-65056
    Const CONST_VALIDDATA_CNT As Integer = 2       'Addr:65093-65094
    Const CONST_VALIDDATA_LEN As Integer = 2       'Addr:65089-65090
    Const CONST_DATAPERIOD_LEN As Integer = 4      'Addr:65138-65141
    Const CONST_BINARY_START As Integer = 8
    Const CONST_BINARY_VALCNT As Integer = 180
    Const CONST_BINARY_WAVECNT As Integer = 9600


    Const CONST_UNIT_Y As String = "V"
    Const CONST_UNIT_Y2 As String = "A"
    Const CONST_UNIT_X_S As String = "s"

    Const CONST_AXIS_Y_INTERVAL_NUM As Integer = 4

    Private Prv_ResizeExec As Boolean = False '再レイアウトフラグ
    Private Bol_ChangeEvent As Boolean = False  '別イベントクリックフラグ

    Private Prv_Bmp_Graph As Bitmap     '印刷用ファイル作成用ビットマップオブジェクト

    ''' <summary>
    ''' The configuration form is created by this field initializer, so each main form owns one
    ''' instance from construction on.
    ''' </summary>
    Private Prv_FSEVPRCONF As New Frm_FSEVPRCONF 'イベントプロパティーコンフィグレーション
    ''' <summary>
    ''' There are eight header names, from DATE at index 0 to VALUE CNT at index 7.
    ''' </summary>
    Dim Str_BinaryHeader As String() = {"DATE", "TIME", "ELAPSED TIME", "CHANNEL", "COEFFICIENT", "DATAPERIOD", "DATASIZE", "VALUE CNT"}
    ''' <summary>
    ''' Both DataSet fields stay Nothing until they are assigned.
    ''' </summary>
    Dim Dts_ValueData As DataSet
    Dim Dts_WaveData As DataSet
    Dim Int_Index As Integer = 0
    Dim Int_Y1Max As Integer = 0
    Dim Int_Y1Min As Integer = 0
    Dim Int_Y2Max As Integer = 0
    Dim Int_Y2Min As Integer = 0
    Dim Int_Culling As Integer

    ''' <summary>
    ''' Each maximum starts at Double.MinValue and each minimum at Double.MaxValue, so the first
    ''' value compared with &gt; or &lt; replaces it. For example, after 2.0 and -1.5 the maximum is
    ''' 2.0 and the minimum is -1.5.
    ''' </summary>
    Dim Dbl_KeepMaxY_Val As Double = Double.MinValue
    Dim Dbl_KeepMinY_Val As Double = Double.MaxValue
    Dim Dbl_KeepMaxY2_Val As Double = Double.MinValue
    Dim Dbl_KeepMinY2_Val As Double = Double.MaxValue
    Dim Dbl_KeepMaxY_Wav As Double = Double.MinValue
    Dim Dbl_KeepMinY_Wav As Double = Double.MaxValue
    Dim Dbl_KeepMaxY2_Wav As Double = Double.MinValue
    Dim Dbl_KeepMinY2_Wav As Double = Double.MaxValue

    Dim Dbl_MinimumUnit_Wave As Double = 0.0
    Dim Str_ValUnit_Wave As String = String.Empty

    ''' <summary>
    ''' These start as empty arrays rather than Nothing, as do the Ary_ fields above, so Length
    ''' reads 0 before any data is loaded.
    ''' </summary>
    Dim Bol_DgrVisible As Boolean() = {}
    Dim Str_RegendColor As String() = {}

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every control field is Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure MyBase.Dispose runs even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal. During finalization, disposing is
            ' False and managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
