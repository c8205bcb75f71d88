'------------------------------------------------------------------------------
'   機能：グラフ表示コントロールクラス
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Public Class Usc_GraphCell

#Region "定数定義"
    ''' <summary>
    ''' グラフ系列識別子：基準時刻
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_SERIES_BASE_TIME As String = "BASETIME"

    ''' <summary>
    ''' 単位調整コントロールの初期インデックス
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_UNIT_CONTROL_INIT As Integer = 8

    ''' <summary>
    ''' 単位調整コントロールの最小インデックス
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_UNIT_CONTROL_MIN As Integer = 0

    ''' <summary>
    ''' 単位調整コントロールの最大インデックス
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_UNIT_CONTROL_MAX As Integer = 9

    ''' <summary>
    ''' Axis-Y軸上下一目盛の上限
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_AXIS_Y_ZOOM_CONTROL As Integer = 20

    ''' <summary>
    ''' Axis-Y軸目盛数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_AXIS_Y_INTERVAL_NUM As Integer = 5

    ''' <summary>
    ''' 数値フォーマット(-000.00000)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_FORMAT_GRAPH_NUM As String = "#,##0.00000"

    ''' <summary>
    ''' 系列調整係数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_ADJUST_GRAPH_PF As Double = 2

    ''' <summary>
    ''' 電圧Vを表すフィールド番号
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_VWCOL_V As Integer = 3
    ''' <summary>
    ''' 電流Aを表すフィールド番号
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_VWCOL_A As Integer = 12
    ''' <summary>
    ''' 表示最大データ数定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_HMDATA As Integer = 149
    ''' <summary>
    ''' 表示最大データ数定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_HMDATA1 As Integer = 49
    ''' <summary>
    ''' データ取得間隔定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_INTERVAL1 As String = "1 sec."

#Region "VW定数定義"
    ''' <summary>
    ''' Wパラメータ定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_VWDATA_VDEG As Integer = 8
    ''' <summary>
    ''' AVG 平均値*定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_VWDATA_VDEG1 As Integer = 2
    ''' <summary>
    ''' Wパラメータ定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_VWDATA_ADEG As Integer = 11
    ''' <summary>
    ''' AVG 平均値*定数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_VWDATA_ADEG1 As Integer = 3
#End Region
#Region "クランプ定数11"
    ''' <summary>
    ''' クランプ型式名称定数(8128)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8128 As String = "8128"
    ''' <summary>
    ''' クランプ型式名称定数　(8127)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8127 As String = "8127"
    ''' <summary>
    ''' クランプ型式名称定数(8126)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8126 As String = "8126"
    ''' <summary>
    ''' クランプ型式名称定数(8125)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8125 As String = "8125"
    ''' <summary>
    ''' クランプ型式名称定数(8124)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8124 As String = "8124"

    ''' <summary>
    ''' クランプ型式名称定数　(8129)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8129 As String = "8129"


    ''' <summary>
    ''' クランプ型式名称定数(8141)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8141 As String = "8141"
    ''' <summary>
    ''' クランプ型式名称定数(8142)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8142 As String = "8142"
    ''' <summary>
    ''' クランプ型式名称定数(8143)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8143 As String = "8143"
    ''' <summary>
    ''' クランプ型式名称定数(8146)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8146 As String = "8146"
    ''' <summary>
    ''' クランプ型式名称定数(8147)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8147 As String = "8147"
    ''' <summary>
    ''' クランプ型式名称定数(8148)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CONST_CLAMP_8148 As String = "8148"
#End Region
#End Region

#Region "列挙体定義"
    ''' <summary>
    ''' マウスポインターが存在位置の垂直位置列挙体定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum VerticalPosition
        ''' <summary>
        ''' MouseMove resets to OUTSIDE before it classifies each new pointer position, and pointers
        ''' above or below the client area stay here.
        ''' </summary>
        OUTSIDE = 0
        ''' <summary>
        ''' Chosen only when the pointer Y is exactly 0, because the check for this value comes
        ''' before the two half checks.
        ''' </summary>
        UPPER_LINE = 1
        ''' <summary>
        ''' Any Y below ClientSize.Height \ 2 that is not on a line; for a 100-pixel cell that is Y
        ''' from 1 to 49.
        ''' </summary>
        UPPER_HALF = 2
        ''' <summary>
        ''' The rest of the lower half above the bottom strip; for a 100-pixel cell that is Y from
        ''' 50 to 96.
        ''' </summary>
        BOTTOM_HALF = 3
        ''' <summary>
        ''' The bottom three pixels (Y &gt;= height - 3, so 97 to 100 for a 100-pixel cell), where
        ''' MouseMove shows the HSplit cursor and MouseDown starts a resize.
        ''' </summary>
        BOTTOM_LINE = 4
    End Enum

    ''' <summary>
    ''' ドラッグモード列挙体定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DragMode
        ''' <summary>
        ''' The resting state, set again by MouseUp, by DragDrop and after the blocking DoDragDrop
        ''' call in MouseMove returns.
        ''' </summary>
        OFF = 0
        ''' <summary>
        ''' Set when the left button goes down left of Chk_Select, and MouseMove then starts a
        ''' drag-and-drop that carries the control's Name.
        ''' </summary>
        MOVE = 1
        ''' <summary>
        ''' Set when the left button goes down in the bottom three-pixel strip, and MouseMove then
        ''' makes the cell's height follow the pointer.
        ''' </summary>
        RESIZE = 2
    End Enum

    ''' <summary>
    ''' 凡例凡例列挙体定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum LegendColumns
        ''' <summary>
        ''' Column ordinals of Dgr_Legend, read through CInt everywhere, so they must match the
        ''' grid's column order. This column holds the select_on or select_off bitmap, and clicking
        ''' it toggles the series.
        ''' </summary>
        VISIBLE = 0
        ''' <summary>
        ''' The cell's Style.BackColor is the series color. After a color dialog its Value becomes
        ''' the RRGGBB hex text.
        ''' </summary>
        COLOR = 1
        ''' <summary>
        ''' Display text. Outside the Mdi_FSHMMAIN parent it is prefixed with "[n]", where n is the
        ''' data number plus one or the MarkSum resource for data number 2.
        ''' </summary>
        DISPLAYNAME = 2
        ''' <summary>
        ''' Left empty by RefreshGraph and filled with the formatted value at the cursor by
        ''' Fnc_DispValue.
        ''' </summary>
        VALUE = 3
        ''' <summary>
        ''' Always the control's Prv_Unit at the time of drawing.
        ''' </summary>
        UNIT = 4
        ''' <summary>
        ''' The raw series name, which may still contain the table name. Fnc_DispValue sorts rows
        ''' into AVG, MAX and MIN groups by the start of this text.
        ''' </summary>
        NAME = 5
        ''' <summary>
        ''' Position of the row's series in Ary_GraphSeries, used by the click handler and both
        ''' point passes to find the chart series key.
        ''' </summary>
        SERIES_INDEX = 6
        ''' <summary>
        ''' Index into Ary_GraphData of the table the row's values come from.
        ''' </summary>
        GRAPH_DATA_NO = 7
    End Enum

    ''' <summary>
    ''' グラフ上でのマウスポインターの水平位置列挙体定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum HorizontalPositionInGraph
        ''' <summary>
        ''' Pointer zones across the chart, from right to left, computed on every
        ''' Cht_Graph_MouseMove.
        ''' </summary>
        OUTSIDE = 0
        ''' <summary>
        ''' Left of the scrollbar strip, where dragging vertically selects a new Y range to zoom to.
        ''' </summary>
        SCALE = 1
        ''' <summary>
        ''' A strip as wide as AxisY.ScrollBar.Size just left of the first data point's pixel.
        ''' </summary>
        SCROLLBAR = 2
        ''' <summary>
        ''' Right of the pixel of X value 1, the plotted data.
        ''' </summary>
        CHART = 3
    End Enum

    ''' <summary>
    ''' グラフ上でのマウスポインターのドラッグモード
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum DragModeInGraph
        ''' <summary>
        ''' No zoom drag is running, and MouseMove only updates the mouse cursor shape.
        ''' </summary>
        OFF = 0
        ''' <summary>
        ''' From a left press in the SCALE zone until the left button is released, MouseMove draws
        ''' the selection band and MouseUp applies the zoom.
        ''' </summary>
        SCALE_CHANGE = 1
    End Enum

    ''' <summary>
    ''' スムージング上下移動列挙体定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum MovePosition
        ''' <summary>
        ''' The drop landed in the top half of the target cell. The value is passed to ExEventMove
        ''' as an Integer.
        ''' </summary>
        UPPER = 0
        ''' <summary>
        ''' The drop landed in the bottom half of the target cell.
        ''' </summary>
        BOTTOM = 1
    End Enum

#Region "OLD"
    ''' <summary>
    ''' Column ordinals 0 to 6. Fnc_DispValue reads the harmonic values by number from ordinal 6
    ''' onward, the same position as VALUE, rather than through this enum.
    ''' </summary>
    Private Enum HMColumns
        YMD = 0
        TIME = 1
        ELAPSED = 2
        CH = 3
        k = 4
        SIZE = 5
        VALUE = 6
    End Enum
#End Region
#End Region

#Region "構造体定義(単位制御)"
    ''' <summary>単位制御用構造体</summary>
    Public Structure Struct_UnitControl
        ''' <summary>増減値</summary>
        Dim Incremental As Decimal
        ''' <summary>表示フォーマット</summary>
        Dim DisplayFormat As String
        ''' <summary>丸め処理桁数(ダウン)</summary>
        Dim RowndDown As Integer
    End Structure
#End Region

#Region "内部変数"
    ''' <summary>マウスポインターが存在位置の垂直位置の内部変数</summary>
    Private Prv_VerticalPosition As Integer = 0
    ''' <summary>ドラッグ中フラグの内部変数</summary>
    Private Prv_Draging As Boolean = False
    ''' <summary>ドラッグモードの内部変数</summary>
    Private Prv_DragMode As Integer = 0

    ''' <summary>Grip押下時のマウスポインターの位置</summary>
    Private Pos_Sta As Point

    ''' <summary>グラフデータ件数の内部変数</summary>
    Private Prv_GraphDataCount As Integer = -1
    ''' <summary>グラフ上でのマウスポインターの水平位置</summary>
    Private Prv_HorizontalPositionInGraph As Integer = 0
    ''' <summary>グラフ上でのドラッグ中フラグ</summary>
    Private Prv_DragingInGraph As Boolean = False
    ''' <summary>グラフ上でマウスドラッグモード</summary>
    Private Prv_DragModeInGraph As Integer = 0
    ''' <summary>ドラック開始時の座標１位置</summary>
    Private Prv_CursorY1 As Double
    ''' <summary>ドラック開始時の座標２位置</summary>
    Private Prv_CursorY2 As Double

    ''' <summary>単位制御用構造体変数</summary>
    Private Prv_UnitControl() As Struct_UnitControl = New Struct_UnitControl() {}
    ''' <summary>単位制御用構造体変数の下限値</summary>
    Private Prv_UnitControlLB As Integer
    ''' <summary>単位制御用構造体変数の上限値</summary>
    Private Prv_UnitControlUB As Integer
    ''' <summary>単位調整変数</summary>
    Private Prv_DisplayAdjust As Boolean = True
    ''' <summary>Y軸最大値</summary>
    Private Prv_MaxValue As Double = Nothing
    ''' <summary>Y軸最小値</summary>
    Private Prv_MinValue As Double = Nothing
    ''' <summary>ラベルユニット調整</summary>
    Private Prv_LabelUnitAdjust As Decimal = 1
    ''' <summary>単位表示マーク</summary>
    Private Prv_LabelUnitMark As String = ""
    ''' <summary>Frm_FCSGDATAフォーム</summary>
    Private Prv_FCSGDATA As New Frm_FCSGDATA
    ''' <summary>Frm_FCSGRADRフォーム</summary>
    Private Prv_FCSGRADR As New Frm_FCSGRADR
    ''' <summary>Frm_FCSGCOLMフォーム</summary>
    Private Prv_FCSGCOLM As New Frm_FCSGCOLM
    ''' <summary>感度プロパティ名の内部変数</summary>
    Private Prv_Interval As String = ""
    ''' <summary>レンジ電圧プロパティ名の内部変数</summary>
    Private Prv_VoltRange As String = ""
    ''' <summary>レンジ電流プロパティ名の内部変数</summary>
    Private Prv_CurrentRange As String = ""
    ''' <summary>センサータイププロパティ名の内部変数</summary>
    Private Prv_SensorType As String = ""
#End Region
#Region "スレショルド値用配列"
    ''' <summary>
    ''' V用のスレショルド値用の配列
    ''' </summary>
    ''' <remarks></remarks>
    Private Prv_Threshold_V() As String
    ''' <summary>
    ''' A用のスレショルド値用の配列
    ''' </summary>
    ''' <remarks></remarks>
    Private Prv_Threshold_A() As String
#End Region
#Region "イベント定義(Event)"
    ''' <summary>
    ''' リサイズイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventResize(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' 移動イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventMove(ByVal sender As Object, ByVal e As System.EventArgs, ByVal position As Integer)
    ''' <summary>
    ''' チャートクリックイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventChartClick(ByVal Poi_Screen As System.Drawing.Point, ByVal Int_PosX As Integer)

    ''' <summary>
    ''' サブ表示イベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventDispSub(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' グラフ編集ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventEditGraph(ByVal Arg_SubCategoryCode As String)
    ''' <summary>
    ''' グラフ縮小ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventMin(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' グラフ最大値ボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventMax(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' グラフ閉じるボタンイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventClose(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' グラフ自動リセットイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ExEventResetSize(ByVal sender As Object, ByVal e As System.EventArgs)


#End Region

#Region "内部変数"
    ''' <summary>自分自身の高さ</summary>
    Private Prv_GraphCellHeight As Integer
    ''' <summary>グラフカテゴリーコードプロパティ名の内部変数</summary>
    Protected Prv_CategoryCode As String
    ''' <summary>グラフサブカテゴリーコードプロパティ名の内部変数</summary>
    Protected Prv_SubCategoryCode As String
    ''' <summary>グラフサブカテゴリー名称プロパティ名の内部変数</summary>
    Protected Prv_SubCategoryName As String
    ''' <summary>グラフタイププロパティ名の内部変数</summary>
    Protected Prv_GraphType As String
    ''' <summary>基本単位プロパティ名の内部変数</summary>
    Protected Prv_Unit As String = ""
    ''' <summary>グラフデータ</summary>
    Protected Ary_GraphData() As DataTable = {}
    ''' <summary>グラフ表示制御変数群(グラフデータ変数群と同期すること)</summary>
    Protected Ary_DicGraphDisplay() As Dictionary(Of String, String) = {}
    ''' <summary>有効グラフ系列変数群</summary>
    Protected Ary_GraphSeries() As Cls_GraphSereis = {}
    ''' <summary>グラフカーソル位置の内部変数</summary>
    Protected Prv_CursorPos As Integer = 1
    ''' <summary>最小化状態プロパティ名の内部変数</summary>
    Protected Prv_Minimize As Boolean = False
    ''' <summary>サブ表示状態プロパティ名の内部変数</summary>
    Protected Prv_DisplaySub As Boolean
    ''' <summary>画面表示グラフデータの数プロパティ名の内部変数</summary>
    Protected Prv_DisplayGraphDataNum As Integer
    ''' <summary>各種ボタン表示状態プロパティ名の内部変数</summary>
    Protected Prv_VisibleButtons As Boolean = True
    ''' <summary>フルスケール表示モードの内部変数</summary>
    Protected Prv_FullScaleMode As Boolean = False
    ''' <summary>マーカー表示用グラフコード名の内部変数</summary>
    Protected Prv_GraphCodeForMark As String = "V1"
    ''' <summary>グラフ表示本数</summary>
    Public DisplayGraphSeriesCount As Integer = 0
    ''' <summary>ゼロベースモードの内部変数</summary>
    Protected Prv_ZeroBase As Boolean = True

    ''' <summary>
    ''' Backs DspDataKey. The property stores and returns the caller's array reference itself, so
    ''' changes made through either side are seen by both.
    ''' </summary>
    Protected _DspDataKey() As String = {}
    ''' <summary>
    ''' Backs DspDataValue, with the same shared-reference behaviour as _DspDataKey.
    ''' </summary>
    Protected _DspDataValue() As String = {}

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
        ' MouseDown is wired here instead of with a Handles clause, and Pic_Grip_MouseDown also
        ' calls the same method directly. Adding a Handles clause as well would run it twice per
        ' press.
        AddHandler Me.MouseDown, AddressOf Usc_GraphCell_MouseDown
    End Sub
#End Region

#Region "クラス定義(グラフ系列)"
    ''' <summary>
    ''' One plotted series. AddGraphSeries sets Index to the object's own position in
    ''' Ary_GraphSeries and Series to the key "S{data no}_{name}", which is the name of its chart
    ''' series.
    ''' </summary>
    Public Class Cls_GraphSereis
        ''' <summary>
        ''' 内部変数群
        ''' </summary>
        ''' <remarks></remarks>
        Protected _GraphdataNo As Integer = 0
        ''' <summary>
        ''' Equal to this object's position in Ary_GraphSeries, so legend rows can find it again
        ''' through the SERIES_INDEX cell.
        ''' </summary>
        Protected _Index As Integer = 0
        ''' <summary>
        ''' Toggled by clicking the legend VISIBLE cell. RefreshGraph copies it to the chart series,
        ''' so a hidden series stays hidden after a redraw.
        ''' </summary>
        Protected _Enabled As Boolean = True
        ''' <summary>
        ''' Column name in the data table, possibly with the table name inside it. RefreshGraph and
        ''' Fnc_DispValue remove the table name with Replace before looking up the column.
        ''' </summary>
        Protected _Name As String = ""
        ''' <summary>
        ''' Text for the legend. RefreshGraph removes "[unit]" from it before showing it.
        ''' </summary>
        Protected _DisplayName As String = ""
        ''' <summary>
        ''' Red only until AddGraphSeries assigns the caller's color. The legend color dialog later
        ''' writes the chosen color here.
        ''' </summary>
        Protected _Color As Color = Color.Red
        ''' <summary>
        ''' Chart series key. Every Cht_Graph.Series lookup by name in this control uses this
        ''' string.
        ''' </summary>
        Protected _Series As String = ""

        ''' <summary>
        ''' グラフデイータ番号プロパティ名の内部変数
        ''' </summary>
        ''' <remarks></remarks>
        Public Property GraphDataNo() As Integer
            Get
                Return _GraphdataNo
            End Get
            Set(ByVal value As Integer)
                _GraphdataNo = value
            End Set
        End Property

        ''' <summary>
        ''' インデックスプロパティ名の内部
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Index() As Integer
            Get
                Return _Index
            End Get
            Set(ByVal value As Integer)
                _Index = value
            End Set
        End Property

        ''' <summary>
        ''' コントロール使用プロパティ名の内部変数
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property
        ''' <summary>
        ''' 名称プロパティ名の内部変数
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
            End Set
        End Property

        ''' <summary>
        ''' 表示名称プロパティ名の内部変数
        ''' </summary>
        ''' <remarks></remarks>
        Public Property DisplayName() As String
            Get
                Return _DisplayName
            End Get
            Set(ByVal value As String)
                _DisplayName = value
            End Set
        End Property

        ''' <summary>
        ''' 表示色プロパティ名の内部変数
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Color() As Color
            Get
                Return _Color
            End Get
            Set(ByVal value As Color)
                _Color = value
            End Set
        End Property

        ''' <summary>
        ''' 系列名称プロパティ名の内部変数
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Series() As String
            Get
                Return _Series
            End Get
            Set(ByVal value As String)
                _Series = value
            End Set
        End Property
    End Class
#End Region

#Region "プロパティー定義(GraphCellHeight)"
    ''' <summary>自分自身の高さプロパティー定義</summary>
    Public Property GraphCellHeight() As Integer
        Get
            Return Prv_GraphCellHeight
        End Get
        Set(ByVal value As Integer)
            Prv_GraphCellHeight = value
        End Set
    End Property
#End Region

#Region "プロパティー定義(CategoryCode)"
    ''' <summary>
    ''' グラフカテゴリーコード
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CategoryCode() As String
        Get
            Return Prv_CategoryCode
        End Get
        Set(ByVal value As String)
            Prv_CategoryCode = value
        End Set
    End Property

#End Region

#Region "プロパティー定義(SubCategoryCode)"
    ''' <summary>
    ''' グラフサブカテゴリーコード
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SubCategoryCode() As String
        Get
            Return Prv_SubCategoryCode
        End Get
        Set(ByVal value As String)
            Prv_SubCategoryCode = value
        End Set
    End Property
#End Region

#Region "プロパティー定義(SubCategoryName)"
    ''' <summary>
    ''' グラフサブカテゴリー名称プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SubCategoryName() As String
        Get
            Return Prv_SubCategoryName
        End Get
        Set(ByVal value As String)
            Prv_SubCategoryName = value
            ' Besides storing the name, the setter shows it as the checkbox text and as its
            ' tooltip, so a long name that is cut off can still be read.
            Chk_Select.Text = value
            Tip_Main.SetToolTip(Chk_Select, value)
        End Set
    End Property
#End Region

#Region "プロパティ定義(GraphType)"
    ''' <summary>
    ''' グラフタイププロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property GraphType() As String
        Get
            Return Prv_GraphType
        End Get
        Set(ByVal value As String)
            Prv_GraphType = value
        End Set
    End Property
#End Region

#Region "プロパティ定義(Unit)"
    ''' <summary>
    ''' 基本単位プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Unit() As String
        Get
            Return Prv_Unit
        End Get
        Set(ByVal value As String)
            Prv_Unit = value
        End Set
    End Property

    ''' <summary>
    ''' <para>グラフデータの設定</para>
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetGraphData(ByVal Arg_Idx As Integer, ByRef Arg_GraphData As DataTable)
        ' Grows the array to Arg_Idx + 1 and keeps the earlier entries. For example, a length of 1
        ' and an index of 3 gives a length of 4, and slots 1 and 2 stay Nothing until set.
        If Arg_Idx >= Ary_GraphData.Length Then
            ReDim Preserve Ary_GraphData(Arg_Idx)
        End If
        ' Only the DataTable reference is stored, so later changes the caller makes to the table
        ' show up at the next RefreshGraph.
        Ary_GraphData(Arg_Idx) = Arg_GraphData
    End Sub
    ''' <summary>
    ''' <para>グラフデータのクリア</para>
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearGraphData()
        ' ReDim to -1 leaves an empty array of length 0, which RefreshGraph and the CursorPos
        ' setter treat as no data to draw.
        ReDim Ary_GraphData(-1)
    End Sub

    ''' <summary>
    ''' <para>グラフ表示制御変数の設定</para>
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDicGraphDisplay(ByVal Arg_Idx As Integer, ByRef Arg_DicGraphDisplay As Dictionary(Of String, String))
        ' Grows the array in the same way as SetGraphData so that dictionary n stays beside table
        ' n. RefreshGraph indexes both arrays with the same data number.
        If Arg_Idx >= Ary_DicGraphDisplay.Length Then
            ReDim Preserve Ary_DicGraphDisplay(Arg_Idx)
        End If
        ' The dictionary is looked up with the category code, the subcategory code and each series
        ' name, and each lookup falls back to "False".
        Ary_DicGraphDisplay(Arg_Idx) = Arg_DicGraphDisplay
    End Sub
    ''' <summary>
    ''' <para>グラフ表示制御変数のクリア</para>
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearDicGraphDisplay()
        ' Emptied independently of Ary_GraphData, so callers clear and refill both arrays together
        ' to keep their indexes aligned.
        ReDim Ary_DicGraphDisplay(-1)
    End Sub

    ''' <summary>
    ''' 系列の設定
    ''' </summary>
    ''' <param name="Arg_Name"></param>
    ''' <param name="Arg_DisplayName"></param>
    ''' <param name="Arg_Color"></param>
    ''' <remarks></remarks>
    Public Sub AddGraphSeries(ByVal Arg_Name As String, ByVal Arg_DisplayName As String, ByVal Arg_Color As Color, ByVal Arg_GraphDataNo As Integer)
        ' Appends at the current length, so the new series' Index equals its array position.
        ' Legend rows depend on this through SERIES_INDEX.
        Dim Wk_Idx As Integer = Ary_GraphSeries.Length
        ReDim Preserve Ary_GraphSeries(Wk_Idx)
        Ary_GraphSeries(Wk_Idx) = New Cls_GraphSereis()
        With Ary_GraphSeries(Wk_Idx)
            .GraphDataNo = Arg_GraphDataNo
            .Index = Wk_Idx
            .Enabled = True
            .Name = Arg_Name
            .DisplayName = Arg_DisplayName
            .Color = Arg_Color
            ' Builds the chart series key from the data number and the name. For example, data
            ' number 1 and name "X" give "S1_X", so the same name under two data numbers gets two
            ' distinct chart series.
            .Series = "S" & Arg_GraphDataNo & "_" & Arg_Name
        End With
    End Sub

    ''' <summary>
    ''' 系列の設定のクリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearGraphSeries()
        ' With no series left, RefreshGraph draws nothing and the CursorPos setter only stores its
        ' value.
        ReDim Ary_GraphSeries(-1)
    End Sub

#End Region

#Region "プロパティ定義(CursorPos)"
    ''' <summary>
    ''' カーソル位置プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CursorPos() As Integer
        Get
            Return Prv_CursorPos
        End Get
        Set(ByVal value As Integer)
            ' データの設定がない場合は、値のみ保持する
            If Ary_GraphData.Length <= 0 Or Ary_GraphSeries.Length <= 0 Then
                ' With no tables or no series, the value is stored unclamped and nothing is
                ' displayed. RefreshGraph later assigns CursorPos = Prv_CursorPos, which clamps it
                ' and shows it then.
                Prv_CursorPos = value
                Exit Property
            End If
            ' 範囲外の場合は、内部変数値を調整する
            If value < 1 Then
                ' The cursor is 1-based (row index = position - 1). For example, 0 becomes 1, and
                ' 500 with 120 rows in table 0 becomes 120.
                value = 1
            ElseIf value > Ary_GraphData(0).Rows.Count Then
                value = Ary_GraphData(0).Rows.Count
            End If
            ' 内部変数に設定
            Prv_CursorPos = value
            ' Passes the interval, range and sensor strings saved by the last RefreshGraph, so the
            ' values shown match the settings the chart was drawn with.
            Fnc_DispValue(Prv_CursorPos, Prv_Interval, Prv_VoltRange, Prv_CurrentRange, Prv_SensorType)
        End Set
    End Property
#End Region

#Region "プロパティ定義(Minimize)"
    ''' <summary>
    ''' 最小化状態プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property Minimize() As Boolean
        Get
            Return Prv_Minimize
        End Get
        Set(ByVal value As Boolean)
            Prv_Minimize = value
            ' Prv_Minimize is set before the height changes, and the new height equals
            ' MinimumSize.Height. So the Resize handler, which un-minimizes only when the height
            ' differs from the minimum, leaves the flag set.
            If Prv_Minimize Then
                Me.Height = Me.MinimumSize.Height
                Cht_Graph.Visible = False
            Else
                ' Restoring shows the chart again but keeps the current height. The host changes
                ' the height, for example through ResetHeight.
                Cht_Graph.Visible = True
            End If
        End Set
    End Property
#End Region

    ''' <summary>
    ''' サブ表示状態プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DisplaySub() As Boolean
        Get
            Return Prv_DisplaySub
        End Get
        Set(ByVal value As Boolean)
            Prv_DisplaySub = value
            If Prv_DisplaySub = True Then
                ' The parent MDI form's name decides which family of detail forms is used. A
                ' parent with any other name leaves all forms unchanged.
                If Me.ParentForm.MdiParent.Name = "Mdi_FSVWMAIN" Then
                    Select Case Prv_SubCategoryCode
                        ' Phase-angle subcategories open the Prv_FCSGRADR form. Fnc_DispValue
                        ' fills it with degree, voltage or current arrays.
                        Case "SCATE_Vdeg", "SCATE_Adeg"
                            Prv_FCSGRADR.DisplayTitle = Prv_SubCategoryName
                            Prv_FCSGRADR.DisplayItemCode = Prv_SubCategoryCode
                            Prv_FCSGRADR.MdiParent = Me.ParentForm.MdiParent
                            Prv_FCSGRADR.Show()
                        ' Any other subcategory opens Prv_FCSGDATA, which receives the legend's
                        ' text lines.
                        Case Else
                            Prv_FCSGDATA.DisplayTitle = Prv_SubCategoryName
                            Prv_FCSGDATA.MdiParent = Me.ParentForm.MdiParent
                            Prv_FCSGDATA.Show()
                    End Select

                ElseIf Me.ParentForm.MdiParent.Name = "Mdi_FSHMMAIN" Then
                    Select Case Prv_SubCategoryCode
                        Case "SCATE_Vdeg", "SCATE_Adeg"
                            ' Under Mdi_FSHMMAIN the title also carries the table name of
                            ' Ary_GraphData(0), so at least one table must have been set before
                            ' the sub view is opened.
                            Prv_FCSGRADR.DisplayTitle = Prv_SubCategoryName & " : " & Ary_GraphData(0).TableName
                            Prv_FCSGRADR.DisplayItemCode = Prv_SubCategoryCode
                            Prv_FCSGRADR.MdiParent = Me.ParentForm.MdiParent
                            Prv_FCSGRADR.Show()
                        ' These subcategories use the column form Prv_FCSGCOLM, which
                        ' Fnc_DispValue fills with a row of harmonic values.
                        Case "SCATE_V", "SCATE_A", "SCATE_Vadeg", "SCATE_W"
                            Prv_FCSGCOLM.DisplayTitle = Prv_SubCategoryName & " : " & Ary_GraphData(0).TableName
                            Prv_FCSGCOLM.DisplayItemCode = Prv_SubCategoryCode
                            Prv_FCSGCOLM.MdiParent = Me.ParentForm.MdiParent
                            Prv_FCSGCOLM.Show()
                        Case Else
                            Prv_FCSGDATA.DisplayTitle = Prv_SubCategoryName & " : " & Ary_GraphData(0).TableName
                            Prv_FCSGDATA.MdiParent = Me.ParentForm.MdiParent
                            Prv_FCSGDATA.Show()
                    End Select
                End If
            Else
                ' All three forms are hidden rather than closed. The same instances are created
                ' once per control and reused at the next Show.
                Prv_FCSGDATA.Hide()
                Prv_FCSGRADR.Hide()
                Prv_FCSGCOLM.Hide()
            End If
        End Set
    End Property

#Region "プロパティ定義(DisplayGraphDataNum)"
    ''' <summary>
    ''' 画面表示グラフデータの数プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DisplayGraphDataNum() As Integer
        Get
            Return Prv_DisplayGraphDataNum
        End Get
        Set(ByVal value As Integer)
            Prv_DisplayGraphDataNum = value
        End Set
    End Property
#End Region

#Region "プロパティ定義(VisibleButtons)"
    ''' <summary>
    ''' 各種ボタン表示状態プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property VisibleButtons() As Boolean
        Get
            Return Prv_VisibleButtons
        End Get
        Set(ByVal value As Boolean)
            Prv_VisibleButtons = value
            ' All six title-bar buttons share the flag. FullScaleMode sets the same buttons from
            ' its own value, so the setter called last wins.
            Btn_DispSub.Visible = Prv_VisibleButtons
            Btn_EditGraph.Visible = Prv_VisibleButtons
            Btn_Min.Visible = Prv_VisibleButtons
            Btn_ResetSize.Visible = Prv_VisibleButtons
            Btn_Max.Visible = Prv_VisibleButtons
            Btn_Close.Visible = Prv_VisibleButtons
        End Set
    End Property
#End Region
#Region "FullScaleModeプロパティ(FullScaleMode)"
    ''' <summary>
    ''' フルスケール表示モードプロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FullScaleMode() As Boolean
        Get
            Return Prv_FullScaleMode
        End Get
        Set(ByVal value As Boolean)
            Prv_FullScaleMode = value

            ' In full-scale mode the grip and the buttons are hidden, and the drag and mouse
            ' handlers return early, so the cell can no longer be moved or resized.
            Pic_Grip.Visible = Not Prv_FullScaleMode
            Cht_Graph.Visible = True
            '凡例コントロール
            Btn_DispSub.Visible = Not Prv_FullScaleMode
            Btn_EditGraph.Visible = Not Prv_FullScaleMode
            Btn_Min.Visible = Not Prv_FullScaleMode
            Btn_ResetSize.Visible = Not Prv_FullScaleMode
            Btn_Max.Visible = Not Prv_FullScaleMode
            Btn_Close.Visible = Not Prv_FullScaleMode

            '凡例部分を閉じた状態にする
            If Prv_FullScaleMode Then
                ' Collapses the legend to zero width. SetBounds then moves the chart to x = 0 and
                ' keeps its right edge. For example, a chart at Left 150 with Width 400 (Right
                ' 550) becomes Left 0 with Width 550.
                Dgr_Legend.Width = 0
                Dgr_Legend.Dock = DockStyle.Left
                With Cht_Graph
                    .SetBounds(0, .Top, .Right - 0, .Height)
                End With
            End If
        End Set
    End Property
#End Region
#Region "GraphCpddForMarkプロパティ定義(GraphCodeForMark)"
    ''' <summary>
    ''' マーカー作成用グラフコード名プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property GraphCodeForMark() As String
        Get
            Return Prv_GraphCodeForMark
        End Get
        Set(ByVal value As String)
            Prv_GraphCodeForMark = value
        End Set
    End Property
#End Region
#Region "ZeroBaseプロパティ(ZeroBase)"
    ''' <summary>
    ''' ゼロベースモードプロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ZeroBase() As Boolean
        Get
            Return Prv_ZeroBase
        End Get
        Set(ByVal value As Boolean)
            Prv_ZeroBase = value
        End Set
    End Property
#End Region
#Region "DrsDataKeyプロパティ(DspDataKey)"
    ''' <summary>
    ''' 表示カラム名称プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DspDataKey() As String()
        Get
            Return Me._DspDataKey
        End Get
        Set(ByVal value As String())
            Me._DspDataKey = value
        End Set
    End Property
#End Region
#Region "DspDataValueプロパティ(DspDataValue)"
    ''' <summary>
    ''' 表示カラム値プロパティー定義。表示処理の自動化用配列プロパティー定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DspDataValue() As String()
        Get
            Return Me._DspDataValue
        End Get
        Set(ByVal value As String())
            Me._DspDataValue = value
        End Set
    End Property
#End Region
#Region "グラフセルドラックドロップ処理(Usc_GraphCell_DragDrop)"
    ''' <summary>
    ''' グラフセルドラックドロップ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Full-scale cells are not drop targets. DragOver also returns early for them, so no move
        ' effect is offered.
        If Prv_FullScaleMode Then Exit Sub

        Pic_LineTop.Visible = False
        Pic_LineBtm.Visible = False

        ' Uses the current screen cursor position converted to client coordinates, compared with
        ' half the client height in the same way as DragOver, so the event matches the line that
        ' was shown.
        Dim Poi_This As Point = Me.PointToClient(System.Windows.Forms.Cursor.Position)
        If Poi_This.Y < Me.ClientSize.Height \ 2 Then
            ' sender and e are those of the drop on this target. The dragged cell's Name travels
            ' in e.Data as set by DoDragDrop in MouseMove.
            RaiseEvent ExEventMove(sender, e, MovePosition.UPPER)
        Else
            RaiseEvent ExEventMove(sender, e, MovePosition.BOTTOM)
        End If

        ' Clears this cell's own drag state in case it was also the source of the drag.
        Prv_Draging = False
        Prv_DragMode = DragMode.OFF
        Me.Cursor = Cursors.Default

    End Sub
#End Region

#Region "グラフセルドラッグリープ処理"
    ''' <summary>
    ''' グラフセルドラッグリーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DragLeave
        If Prv_FullScaleMode Then Exit Sub
        ' Hides both insertion lines once the pointer leaves, so only the cell under the pointer
        ' shows one.
        Pic_LineTop.Visible = False
        Pic_LineBtm.Visible = False
    End Sub
#End Region

#Region " グラフセルドラッグオーバー処理(Usc_GraphCell_DragOver)"
    ''' <summary>
    ''' グラフセルドラッグオーバー処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        If Prv_FullScaleMode Then Exit Sub

        ' Offering Move is what lets the DoDragDrop started with DragDropEffects.Move be dropped
        ' here.
        e.Effect = DragDropEffects.Move

        ' Shows the top line in the upper half and the bottom line otherwise, previewing whether
        ' DragDrop will report UPPER or BOTTOM.
        If Me.PointToClient(System.Windows.Forms.Cursor.Position).Y < Me.ClientSize.Height \ 2 Then
            Pic_LineTop.Visible = True
            Pic_LineBtm.Visible = False
        Else
            Pic_LineTop.Visible = False
            Pic_LineBtm.Visible = True
        End If

    End Sub
#End Region

#Region "グラフセルマウスムーブ処理(Usc_GraphCell_MouseMove)"
    ''' <summary>
    ''' グラフセルマウスムーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Also reached through Pic_Grip_MouseMove, which forwards the grip's own event args, so X
        ' and Y there are measured from Pic_Grip's corner.
        If Prv_FullScaleMode Then Exit Sub

        Prv_VerticalPosition = VerticalPosition.OUTSIDE
        Dim Int_Y As Integer = e.Y
        Dim Int_X As Integer = e.X

        ' 状態を判別
        If Int_Y < 0 Or Int_Y > Me.ClientSize.Height Then
            Prv_VerticalPosition = VerticalPosition.OUTSIDE
        ElseIf Int_Y = 0 Then
            ' The checks run in order, so the bottom-strip test wins over the half tests near the
            ' bottom edge. For example, with height 100, Y = 98 gives BOTTOM_LINE and Y = 60 gives
            ' BOTTOM_HALF.
            Prv_VerticalPosition = VerticalPosition.UPPER_LINE
        ElseIf Int_Y >= (Me.ClientSize.Height - 3) Then
            Prv_VerticalPosition = VerticalPosition.BOTTOM_LINE
        ElseIf Int_Y < (Me.ClientSize.Height \ 2) Then
            Prv_VerticalPosition = VerticalPosition.UPPER_HALF
        Else
            Prv_VerticalPosition = VerticalPosition.BOTTOM_HALF
        End If

        Select Case Prv_DragMode
            Case DragMode.RESIZE
                ' The height follows the pointer's Y but never goes below MinimumSize.Height. For
                ' example, dragging to Y = 20 with a minimum of 40 gives 40. Resize then
                ' un-minimizes the cell if it was minimized.
                Me.Height = Math.Max(Int_Y, Me.MinimumSize.Height)
            Case DragMode.MOVE
                ' The dragged cell is checked as selected before the drag starts.
                Chk_Select.Checked = True
                ' DoDragDrop does not return until the drop or cancel, so the state reset below
                ' runs only after the whole drag.
                Dim dropEffect As DragDropEffects = DoDragDrop(Me.Name.ToString, DragDropEffects.Move)
                Prv_Draging = False
                Prv_DragMode = DragMode.OFF
            Case Else
                Select Case Prv_VerticalPosition
                    Case VerticalPosition.BOTTOM_LINE
                        Me.Cursor = Cursors.HSplit
                    Case Else
                        ' With no drag running, the cursor shape previews what a press would do:
                        ' HSplit on the bottom strip, Hand left of Chk_Select (the move zone), and
                        ' Default elsewhere.
                        If Int_X < Chk_Select.Left Then
                            Me.Cursor = Cursors.Hand
                        Else
                            Me.Cursor = Cursors.Default
                        End If
                End Select
        End Select
    End Sub
#End Region

#Region "グラフセルマウスダウン処理(Usc_GraphCell_MouseDown)"
    ''' <summary>
    ''' グラフセルマウスダウン処理。下端の線でリサイズ、Chk_Select より左(Grip)で移動を開始する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Right and middle presses are ignored. Only a left press can start a resize or a move.
        If Prv_FullScaleMode Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        ' The same zones as Usc_GraphCell_MouseMove: the bottom 3 pixels resize, the area left of
        ' Chk_Select moves the cell.
        If e.Y >= (Me.ClientSize.Height - 3) Then
            Prv_DragMode = DragMode.RESIZE
        ElseIf e.X < Chk_Select.Left Then
            Prv_DragMode = DragMode.MOVE
        Else
            ' Presses right of Chk_Select and above the bottom strip start nothing and leave the
            ' drag mode as it was.
            Exit Sub
        End If
        Pos_Sta = e.Location
        ' Prv_Draging is cleared again by MouseUp, DragDrop and the MOVE branch of MouseMove.
        Prv_Draging = True
    End Sub
#End Region

#Region "グラフセルマウスアップ処理(Usc_GraphCell_MouseUp)"
    ''' <summary>
    ''' グラフセルマウスアップ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If Prv_FullScaleMode Then Exit Sub

        ' ExEventResize fires only once per resize drag, at release, after MouseMove has already
        ' changed the height.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Prv_DragMode = DragMode.RESIZE Then
                RaiseEvent ExEventResize(sender, e)
            End If

            Prv_Draging = False
            Prv_DragMode = DragMode.OFF
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region

#Region "Usc_GraphCell_Load処理(Usc_GraphCell_Load)"
    ''' <summary>
    ''' Usc_GraphCell_Load処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Usc_GraphCell_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The height at load becomes the remembered height that ResetHeight returns to, until
        ' SetHeight is called with Arg_MemoryHeight True.
        Me.GraphCellHeight = Me.Height
        '凡例のバックカラー設定
        Dgr_Legend.BackgroundColor = Me.BackColor
        ' Grid lines, cells and the selection all take the control's back color, so the legend
        ' blends in and a selected row does not change color.
        Dgr_Legend.GridColor = Me.BackColor
        Dgr_Legend.DefaultCellStyle.BackColor = Me.BackColor
        Dgr_Legend.DefaultCellStyle.SelectionBackColor = Me.BackColor

        Dim Int_Wk As Integer
        With Me.Cht_Graph
            ' データを削除	
            .Series.Clear()
            .ChartAreas.Clear()
            .ChartAreas.Add(New DataVisualization.Charting.ChartArea())
            ' 凡例を削除	
            .Legends.Clear()
            ' 座標設定	
            With .ChartAreas(0)
                ' The inner plot position is in percent of the area. Cht_Graph_Resize later
                ' overwrites X and Width whenever the chart is resized.
                With .InnerPlotPosition
                    .Auto = False
                    .Height = 100
                    .Width = 95
                    .X = 10
                    .Y = 5
                End With
                ' チャートエリア設定(X:デフォルト)	
                With .AxisX
                    .LineColor = Color.FromArgb(128, Color.Gray)
                    .MajorTickMark.LineColor = Color.FromArgb(128, Color.Gray)
                    .MajorGrid.LineColor = Color.FromArgb(128, Color.Gray)
                    ' X labels are hidden because X values are only row positions. The BASETIME
                    ' bars and the tooltips carry the detail instead.
                    .LabelStyle.Enabled = False
                    .IsMarginVisible = False
                    .IsStartedFromZero = True
                End With
                ' チャートエリア設定(Y)	
                With .AxisY
                    .LineColor = Color.FromArgb(128, Color.Gray)
                    .MajorTickMark.LineColor = Color.FromArgb(128, Color.Gray)
                    .MajorGrid.LineColor = Color.FromArgb(128, Color.Gray)
                    .LabelAutoFitMinFontSize = 5
                    .LabelAutoFitMaxFontSize = 7
                    With .ScrollBar
                        .IsPositionedInside = True
                        ' The Y scrollbar width follows the system's vertical scrollbar width,
                        ' clamped to 5 to 20 pixels. For example, 17 stays 17 and 25 becomes 20.
                        Int_Wk = System.Windows.Forms.SystemInformation.VerticalScrollBarWidth
                        If Int_Wk < 5 Then
                            Int_Wk = 5
                        ElseIf Int_Wk > CONST_AXIS_Y_ZOOM_CONTROL Then
                            Int_Wk = CONST_AXIS_Y_ZOOM_CONTROL
                        End If
                        .Size = Int_Wk
                        .ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
                        .BackColor = Color.White
                        .ButtonColor = Color.FromArgb(70, Color.Silver)
                        .LineColor = Color.Black
                    End With
                    'カーソルは必要ない
                    With Cht_Graph.ChartAreas(0).CursorY
                        ' The user cannot drive CursorY. The mouse handlers set its position and
                        ' selection, the zero LineWidth hides its line, and only the yellow
                        ' selection band shows while a zoom drag runs.
                        .IsUserEnabled = False
                        .IsUserSelectionEnabled = False
                        .LineWidth = 0
                        .SelectionColor = Color.Yellow
                    End With
                    With .ScaleView
                    End With
                End With
            End With
        End With
    End Sub
#End Region

#Region "リサイズ処理(Usc_GraphCell_Resize)"
    ''' <summary>
    ''' リサイズ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Usc_GraphCell_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any height other than the minimum ends the minimized state and shows the chart again,
        ' including a resize made by dragging the bottom strip.
        If Me.Height <> Me.MinimumSize.Height Then
            Minimize = False
        End If
    End Sub
#End Region

#Region "チャートクリック処理(Cht_Graph_MouseClick)"
    ''' <summary>
    ''' チャートクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_Graph_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseClick
        Dim Pit_Axis As New Point()
        Dim Poi_Screen As New Point()

        Dim Int_PixelMin As Double
        Dim Int_PixelMax As Double
        Dim Int_Pos As Integer
        ' Pixel positions of the current X minimum and maximum. Clicks outside that span raise
        ' nothing.
        Int_PixelMin = Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Cht_Graph.ChartAreas(0).AxisX.Minimum)
        Int_PixelMax = Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Cht_Graph.ChartAreas(0).AxisX.Maximum)

        If e.X >= Int_PixelMin AndAlso e.X <= Int_PixelMax Then
            ' CInt rounds the value under the pointer to the nearest row number, and Pit_Axis.X is
            ' moved to that row's exact pixel. For example, a value of 12.4 gives row 12 and its
            ' pixel.
            Int_Pos = CInt(Cht_Graph.ChartAreas(0).AxisX.PixelPositionToValue(e.X))
            Pit_Axis.X = CInt(Cht_Graph.ChartAreas(0).AxisX.ValueToPixelPosition(Int_Pos))
            Pit_Axis.Y = e.Y
            ' The snapped point is converted to screen coordinates so the host can show something
            ' at the clicked row. Int_Pos is a 1-based row number, like CursorPos.
            Poi_Screen = Cht_Graph.PointToScreen(Pit_Axis)
            RaiseEvent ExEventChartClick(Poi_Screen, Int_Pos)
        End If

    End Sub
#End Region

#Region "Gripボタンマウスダウン処理(Pic_Grip_MouseDown)"
    ''' <summary>
    ''' Gripボタンマウスダウン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Pic_Grip_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_Grip.MouseDown
        ' Grip presses are forwarded with Me as sender. The coordinates stay relative to Pic_Grip,
        ' so the Chk_Select comparison uses the grip's own X.
        If Prv_FullScaleMode Then Exit Sub

        Usc_GraphCell_MouseDown(Me, e)

    End Sub
#End Region

#Region "GripボタンマウスムーブPic_Grip_MouseMove"
    ''' <summary>
    ''' Gripボタンマウスムーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Pic_Grip_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_Grip.MouseMove
        If Prv_FullScaleMode Then Exit Sub
        ' Forwards so that a drag started on the grip keeps moving or resizing through the same
        ' state fields.
        Usc_GraphCell_MouseMove(Me, e)
    End Sub
#End Region

#Region "Pic_Grip_MouseUp処理(Pic_Grip_MouseUp)"
    ''' <summary>
    ''' Pic_Grip_MouseUp処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Pic_Grip_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic_Grip.MouseUp
        If Prv_FullScaleMode Then Exit Sub
        ' Forwards the release so the drag state is reset and ExEventResize can fire for grip
        ' resizes.
        Usc_GraphCell_MouseUp(Me, e)
    End Sub
#End Region
#Region "サブ表示処理(Btn_DispSub_Click)"
    ''' <summary>
    ''' サブ表示処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_DispSub_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_DispSub.Click
        ' Only reports the click. The host decides whether to set DisplaySub.
        RaiseEvent ExEventDispSub(Me, e)
    End Sub
#End Region

#Region "グラフ編集ボタン処理(Btn_EditGraph_Click)"
    ''' <summary>
    ''' グラフ編集ボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_EditGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_EditGraph.Click
        ' Passes the subcategory code instead of sender, so the host knows which graph kind to
        ' edit.
        RaiseEvent ExEventEditGraph(Prv_SubCategoryCode)
    End Sub
#End Region

#Region "グラフ縮小ボタン(Btn_Min)"
    ''' <summary>
    ''' グラフ縮小ボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Min_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Min.Click
        RaiseEvent ExEventMin(Me, e)
    End Sub
#End Region

#Region "グラフ拡大ボタン"
    ''' <summary>
    ''' グラフ最大値ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Max_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Max.Click
        RaiseEvent ExEventMax(Me, e)
    End Sub
#End Region

#Region "グラフ閉じるボタン"
    ''' <summary>
    ''' グラフ閉じるボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        RaiseEvent ExEventClose(Me, e)
    End Sub
#End Region
#Region "●pic 表示値設定(Fnc_DispValue)"
    ''' <summary>
    ''' 表示値設定
    ''' </summary>
    ''' <param name="Arg_CursorPos"></param>
    ''' <remarks></remarks>
    Private Sub Fnc_DispValue(ByVal Arg_CursorPos As Integer, _
                              ByVal Arg_Interval As String, _
                              ByVal Arg_VoltRange As String, _
                              ByVal Arg_CurrentRange As String, _
                              ByVal Arg_SensorType As String)
        Dim Str_GraphData As String = String.Empty 'グラフデータ格納変数
        Dim Str_SeriesName As String '系列名格納変数
        Dim Ary_Disp() As String
        Dim Str_GraphValue As String = ""  ' 表示値変数
        Dim Dbl_Work As Double
        Dim Int_Wk As Integer

        Dim Int_GridPos As Integer
        Dim Int_SerPos As Integer
        Dim Int_GraphDataNo As Integer
        Dim Int_DispGraphNum As Integer
        Dim Str_SeriesRowname As String
        Dim Ary_GridList()() As String
        Dim Ary_DspKey() As String
        Dim Int_Ary_Disp0 As Integer
        Dim Int_Ary_Disp1 As Integer
        Dim Int_Ary_Disp2 As Integer
        Dim Int_DispIndex As Integer

        Dim Ary_SerName() As String
        Dim Ary_SerColor() As String
        Dim Str_SerColor As String
        Dim Ary_DspValue() As String
        Dim Ary_DspValueDEG() As String
        Dim Ary_DspVP_V() As String
        Dim Ary_DspVP_A() As String

        Dim Str_Crange As String
        Dim Str_Stype As String
        Dim Dbl_Vwork As Double
        Dim Dbl_AWork As Double
        Dim Tmp_Upd As String
        Dim Str_TableName As String
        Dim Str_Val As String

        ' Ary_GridList has three groups of names: 0 for AVG, 1 for MAX and 2 for MIN. A group with
        ' no matching legend row stays Nothing.
        ReDim Ary_DspKey(-1)
        ReDim Ary_GridList(2)
        Int_Ary_Disp0 = 0
        Int_Ary_Disp1 = 0
        Int_Ary_Disp2 = 0
        ' Upper index of the legend rows. It sizes the per-row arrays and is later passed as
        ' DspDataCount, so 3 rows give 2.
        Int_DispGraphNum = Dgr_Legend.RowCount - 1

        ReDim Ary_Disp(Int_DispGraphNum)
        ReDim Ary_DspValueDEG(Int_DispGraphNum)
        ReDim Ary_SerName(Int_DispGraphNum)
        ReDim Ary_SerColor(Int_DispGraphNum)
        ' Converts the 1-based cursor to a 0-based row index into each table.
        Int_DispIndex = Arg_CursorPos - 1

        For Int_GridPos = 0 To Int_DispGraphNum
            ' The NAME cell holds the raw series name that RefreshGraph wrote, and its start
            ' decides the AVG, MAX or MIN group.
            Str_SeriesRowname = Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.NAME)).Value.ToString

            ' 文字列比較によるグラフデータ種別の選択
            If Str_SeriesRowname.StartsWith("AVG") = True Then
                ReDim Preserve Ary_GridList(0)(Int_Ary_Disp0)
                Ary_GridList(0)(Int_Ary_Disp0) = Str_SeriesRowname
                Int_Ary_Disp0 += 1
            ElseIf Str_SeriesRowname.StartsWith("MAX") = True Then
                ReDim Preserve Ary_GridList(1)(Int_Ary_Disp1)
                Ary_GridList(1)(Int_Ary_Disp1) = Str_SeriesRowname
                Int_Ary_Disp1 += 1
            ElseIf Str_SeriesRowname.StartsWith("MIN") = True Then
                ReDim Preserve Ary_GridList(2)(Int_Ary_Disp2)
                Ary_GridList(2)(Int_Ary_Disp2) = Str_SeriesRowname
                Int_Ary_Disp2 += 1
            End If

            Ary_SerName(Int_GridPos) = Str_SeriesRowname
            ' The color goes to the detail forms as "A,R,G,B" text. For example, opaque red
            ' becomes "255,255,0,0".
            Str_SerColor = Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.COLOR)).Style.BackColor.A.ToString & "," _
                          & Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.COLOR)).Style.BackColor.R.ToString & "," _
                          & Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.COLOR)).Style.BackColor.G.ToString & "," _
                          & Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.COLOR)).Style.BackColor.B.ToString
            Ary_SerColor(Int_GridPos) = Str_SerColor
            ' Each row can point at a different table, so the column list below is rebuilt from
            ' that row's table every time.
            Int_GraphDataNo = CInt(Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.GRAPH_DATA_NO)).Value)

            ReDim Ary_DspKey(-1)
            For Int_SerPos = 0 To Ary_GraphData(Int_GraphDataNo).Columns.Count - 1
                ReDim Preserve Ary_DspKey(Int_SerPos)
                Ary_DspKey(Int_SerPos) = Ary_GraphData(Int_GraphDataNo).Columns(Int_SerPos).ColumnName
            Next

            ' Str_GraphValue holds the raw Double text (no unit scaling) for the degree arrays,
            ' and is empty whenever the cell is not numeric.
            Str_GraphValue = ""
            ' 表示データ有無判定
            If Int_DispIndex < Ary_GraphData(Int_GraphDataNo).Rows.Count Then

                ' 数値表示できるかチェック
                Str_SeriesName = Str_SeriesRowname.Replace(Ary_GraphData(Int_GraphDataNo).TableName, "")
                ' Removes the table name from the series name to get the column name. For example,
                ' table "X" and name "XAVG1" give "AVG1", and every occurrence of the table name
                ' is removed.
                Int_Wk = Array.IndexOf(Ary_DspKey, Str_SeriesName)
                If Int_Wk >= 0 Then
                    Str_GraphData = Ary_GraphData(Int_GraphDataNo).Rows(Int_DispIndex).Item(Str_SeriesName).ToString
                    ' Non-numeric cell text such as "OL" or "----" fails to parse and is shown as
                    ' it is.
                    If Double.TryParse(Str_GraphData, Dbl_Work) Then
                        Str_GraphValue = Dbl_Work.ToString
                        ' The two unitless graph types use a fixed four-decimal format. The others
                        ' use CONST_FORMAT_GRAPH_NUM, and both go through AutoUnitFormat.
                        If Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_LINE_NOUNIT.ToString Or Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString Then
                            Str_GraphData = AutoUnitFormat(Dbl_Work, "0.0000")
                        Else
                            Str_GraphData = AutoUnitFormat(Dbl_Work, CONST_FORMAT_GRAPH_NUM)
                        End If
                    End If
                End If
            Else
                ' A cursor past the end of this row's table shows an empty value, which happens
                ' when a table has fewer rows than table 0.
                Str_GraphData = ""
            End If
            ' 表示値設定
            Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.VALUE)).Value = Str_GraphData
            ' One text line per row for Prv_FCSGDATA, made of the display name, a tab, the value
            ' and the unit. For example, "[1]AVG", "12.3" and "V" give "[1]AVG<tab>12.3V".
            Ary_Disp(Int_GridPos) = Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).Value.ToString & (ControlChars.Tab & Str_GraphData) & Prv_Unit
            Ary_DspValueDEG(Int_GridPos) = Str_GraphValue ' Value格納	
        Next

        Dim Ary_DspTitle() As String

        ' From here the arrays are sent to a detail form chosen by the parent MDI name and the
        ' subcategory, using the same forms DisplaySub shows. The forms are filled even while
        ' hidden.
        If Me.ParentForm.MdiParent.Name = "Mdi_FSVWMAIN" Then
            Select Case Prv_SubCategoryCode
                Case "SCATE_Vdeg"
                    ReDim Ary_DspVP_V(Int_DispGraphNum)
                    ' The voltage range text loses its "V" before parsing. For example, "600V"
                    ' gives 600, and text that cannot be parsed leaves 0.
                    Double.TryParse(Trim(Arg_VoltRange.Replace("V", "")), Dbl_Vwork)
                    For Int_GridPos = 0 To Int_DispGraphNum
                        ' The voltage column is found by replacing "deg" with "V" in the degree
                        ' series name, so "Xdeg" reads column "XV" of table 0.
                        Tmp_Upd = Ary_SerName(Int_GridPos).Replace("deg", "V")
                        ' Guarded only by table 0's row count, because the voltage values are
                        ' always read from Ary_GraphData(0).
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then
                            Str_Val = Ary_GraphData(0).Rows(Int_DispIndex).Item(Tmp_Upd).ToString

                            If Double.TryParse(Str_Val, Dbl_Work) = True Then
                            Else
                                ' Numeric text is passed through unchanged. Non-numeric text is
                                ' only normalized when it trims and upper-cases to "OL", so " ol "
                                ' becomes "OL".
                                If Trim(Str_Val).ToUpper = "OL" Then Str_Val = "OL"
                            End If
                        Else
                            Str_Val = ""
                        End If
                        ' データ格納	
                        Ary_DspVP_V(Int_GridPos) = Str_Val
                    Next
                    Prv_FCSGRADR.DisplayData_Deg = Ary_DspValueDEG
                    ' DspDataCount receives the upper index, not the count. The Vdeg case passes
                    ' Prv_Interval here, which holds the same string as Arg_Interval because
                    ' CursorPos passes the stored value through.
                    Prv_FCSGRADR.DspDataCount = Int_DispGraphNum
                    Prv_FCSGRADR.Interval = Prv_Interval
                    Prv_FCSGRADR.VoltRange = Dbl_Vwork
                    Prv_FCSGRADR.DspDataName = Ary_SerName
                    Prv_FCSGRADR.GraphColor = Ary_SerColor
                    Prv_FCSGRADR.DisplayData_V = Ary_DspVP_V

                Case "SCATE_Adeg"

                    ReDim Ary_DspVP_A(Int_DispGraphNum)
                    ' Only the part before the first "/" of each string is used. For example,
                    ' "200A/x" gives "200A", which parses to 200 once the "A" is removed.
                    Str_Crange = Split(Arg_CurrentRange, "/")(0)
                    Str_Stype = Split(Arg_SensorType, "/")(0)
                    If Double.TryParse(Trim(Str_Crange.Replace("A", "")), Dbl_AWork) = True Then
                    ElseIf Str_Crange = "AUTO" Then
                        ' For "AUTO" the current range comes from the sensor-type text. The 8129
                        ' and 8141 to 8143 cases assign nothing, so Dbl_AWork keeps the 0 written
                        ' by the failed TryParse.
                        Select Case Str_Stype
                            Case CONST_CLAMP_8124
                                Dbl_AWork = 1000
                            Case CONST_CLAMP_8125
                                Dbl_AWork = 500
                            Case CONST_CLAMP_8126
                                Dbl_AWork = 200
                            Case CONST_CLAMP_8127
                                Dbl_AWork = 100
                            Case CONST_CLAMP_8128
                                Dbl_AWork = 50
                            Case CONST_CLAMP_8129
                            Case CONST_CLAMP_8146, CONST_CLAMP_8147, CONST_CLAMP_8148
                                Dbl_AWork = 10
                            Case CONST_CLAMP_8141, CONST_CLAMP_8142, CONST_CLAMP_8143
                        End Select
                    Else
                        ' When the range is neither numeric nor "AUTO", only the 8141, 8142 and
                        ' 8143 sensor types set a value (0.5), and every other type leaves 0.
                        Select Case Str_Stype

                            Case CONST_CLAMP_8141, CONST_CLAMP_8142, CONST_CLAMP_8143

                                Dbl_AWork = 0.5
                        End Select
                    End If

                    For Int_GridPos = 0 To Int_DispGraphNum
                        ' The current columns are found by replacing "deg" with "A" in each legend
                        ' name, and read from table 0.
                        Tmp_Upd = Ary_SerName(Int_GridPos).Replace("deg", "A")
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then
                            Str_Val = Ary_GraphData(0).Rows(Int_DispIndex).Item(Tmp_Upd).ToString

                            If Double.TryParse(Str_Val, Dbl_Work) = True Then
                            Else
                                If Trim(Str_Val).ToUpper = "OL" Then Str_Val = "OL"
                            End If
                        Else
                            Str_Val = ""
                        End If
                        ' データ格納	
                        Ary_DspVP_A(Int_GridPos) = Str_Val
                    Next

                    Prv_FCSGRADR.DisplayData_Deg = Ary_DspValueDEG
                    Prv_FCSGRADR.DspDataCount = Int_DispGraphNum
                    ' Current range and degree values are handed over together, so the form
                    ' receives both from the same cursor row.
                    Prv_FCSGRADR.Interval = Arg_Interval
                    Prv_FCSGRADR.CurrentRange = Dbl_AWork
                    Prv_FCSGRADR.DspDataName = Ary_SerName
                    Prv_FCSGRADR.GraphColor = Ary_SerColor
                    Prv_FCSGRADR.DisplayData_A = Ary_DspVP_A


                Case Else
                    ' Other subcategories under Mdi_FSVWMAIN get the legend text lines built in
                    ' the first loop.
                    Prv_FCSGDATA.DisplayData = Ary_Disp
            End Select
        ElseIf Me.ParentForm.MdiParent.Name = "Mdi_FSHMMAIN" Then
            Select Case Prv_SubCategoryCode
                Case "SCATE_V"
                    ' Under Mdi_FSHMMAIN the number of values no longer comes from the legend. A
                    ' "1 sec." interval reads 50 values (indexes 0 to 49), and any other interval
                    ' reads 150 (0 to 149).
                    If Arg_Interval = CONST_INTERVAL1 Then
                        Int_DispGraphNum = CONST_HMDATA1
                    Else
                        Int_DispGraphNum = CONST_HMDATA
                    End If
                    ReDim Ary_DspValue(Int_DispGraphNum)
                    For Int_GridPos = 0 To Int_DispGraphNum
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then
                            ' All values come from one row of table 0, by column ordinal starting
                            ' at 6. For example, 50 values use columns 6 to 55.
                            Str_GraphData = Ary_GraphData(0).Rows(Int_DispIndex).Item(Int_GridPos + 6).ToString
                            If Double.TryParse(Str_GraphData, Dbl_Work) = True Then
                            Else
                                If Trim(Str_GraphData).ToUpper = "OL" Then Str_GraphData = "OL"
                            End If
                        Else
                            Str_GraphData = ""
                        End If

                        Ary_DspValue(Int_GridPos) = Str_GraphData
                    Next

                    Prv_FCSGCOLM.Interval = Arg_Interval
                    ' DspDataCount is given CONST_HMDATA1 (49) in every Mdi_FSHMMAIN case, while
                    ' the array holds 50 or 150 entries depending on the interval.
                    Prv_FCSGCOLM.DspDataCount = CONST_HMDATA1
                    Prv_FCSGCOLM.DspDataName = Ary_GridList
                    ' Voltage thresholds come from the array last passed to RefreshGraph, which is
                    ' Nothing when that call omitted it.
                    Prv_FCSGCOLM.Threshold = Prv_Threshold_V
                    Prv_FCSGCOLM.DisplayData = Ary_DspValue
                Case "SCATE_A"
                    If Arg_Interval = CONST_INTERVAL1 Then
                        Int_DispGraphNum = CONST_HMDATA1
                    Else
                        Int_DispGraphNum = CONST_HMDATA
                    End If
                    ReDim Ary_DspValue(Int_DispGraphNum)
                    For Int_GridPos = 0 To Int_DispGraphNum
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then
                            Str_GraphData = Ary_GraphData(0).Rows(Int_DispIndex).Item(Int_GridPos + 6).ToString
                            If Double.TryParse(Str_GraphData, Dbl_Work) = True Then
                            Else
                                If Trim(Str_GraphData).ToUpper = "OL" Then Str_GraphData = "OL"
                            End If
                        Else
                            Str_GraphData = ""
                        End If

                        Ary_DspValue(Int_GridPos) = Str_GraphData
                    Next

                    Prv_FCSGCOLM.Interval = Arg_Interval
                    Prv_FCSGCOLM.DspDataCount = CONST_HMDATA1
                    Prv_FCSGCOLM.DspDataName = Ary_GridList
                    Prv_FCSGCOLM.Threshold = Prv_Threshold_A
                    Prv_FCSGCOLM.DisplayData = Ary_DspValue
                Case "SCATE_Vdeg"
                    If Arg_Interval = CONST_INTERVAL1 Then
                        Int_DispGraphNum = CONST_HMDATA1
                    Else
                        Int_DispGraphNum = CONST_HMDATA
                    End If
                    ReDim Ary_DspValue(Int_DispGraphNum)
                    For Int_GridPos = 0 To Int_DispGraphNum
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then
                            Str_GraphData = Ary_GraphData(0).Rows(Int_DispIndex).Item(Int_GridPos + 6).ToString
                            If Double.TryParse(Str_GraphData, Dbl_Work) Then
                            Else
                                If Trim(Str_GraphData).ToUpper = "OL" Then Str_GraphData = "OL"
                            End If
                        Else
                            Str_GraphData = ""
                        End If

                        Ary_DspValue(Int_GridPos) = Str_GraphData
                    Next

                    ReDim Ary_DspVP_V(Int_DispGraphNum)
                    ' A second, voltage table is named from the third "_"-separated part of this
                    ' control's Name plus "[V]". For example, "a_b_c" gives "c[V]", so the name
                    ' must have at least three parts.
                    Ary_DspTitle = Split(Me.Name, "_")

                    Str_TableName = Ary_DspTitle(2) & "[V]" 'セル名&[V]

                    For Int_GridPos = 0 To Int_DispGraphNum
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then

                            ' The voltage table is looked up in the DataSet that table 0 belongs
                            ' to, at the same row and column ordinal. The guard above checks only
                            ' table 0's row count.
                            Str_GraphData = Ary_GraphData(0).DataSet.Tables(Str_TableName).Rows(Int_DispIndex).Item(Int_GridPos + 6).ToString
                            If Double.TryParse(Str_GraphData, Dbl_Work) Then
                            Else
                                If Trim(Str_GraphData).ToUpper = "OL" Then Str_GraphData = "OL"
                            End If
                        Else
                            Str_GraphData = ""
                        End If
                        ' データ格納	
                        Ary_DspVP_V(Int_GridPos) = Str_GraphData
                    Next

                    Prv_FCSGRADR.Interval = Arg_Interval
                    Prv_FCSGRADR.DspDataName_Harm = Ary_GridList
                    Prv_FCSGRADR.DspDataCount = CONST_HMDATA1
                    Prv_FCSGRADR.GraphColor = Ary_SerColor
                    Prv_FCSGRADR.DisplayData_Deg = Ary_DspValue
                    Prv_FCSGRADR.DisplayData_V = Ary_DspVP_V

                Case "SCATE_Adeg"
                    If Arg_Interval = CONST_INTERVAL1 Then
                        Int_DispGraphNum = CONST_HMDATA1
                    Else
                        Int_DispGraphNum = CONST_HMDATA
                    End If
                    ReDim Ary_DspValue(Int_DispGraphNum)
                    For Int_GridPos = 0 To Int_DispGraphNum
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then
                            Str_GraphData = Ary_GraphData(0).Rows(Int_DispIndex).Item(Int_GridPos + 6).ToString
                            If Double.TryParse(Str_GraphData, Dbl_Work) Then
                            Else
                                If Trim(Str_GraphData).ToUpper = "OL" Then Str_GraphData = "OL"
                            End If
                        Else
                            Str_GraphData = ""
                        End If

                        Ary_DspValue(Int_GridPos) = Str_GraphData
                    Next

                    ReDim Ary_DspVP_A(Int_DispGraphNum)
                    Ary_DspTitle = Split(Me.Name, "_")

                    Str_TableName = Ary_DspTitle(2) & "[A]" 'セル名&[A]

                    For Int_GridPos = 0 To Int_DispGraphNum
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then

                            ' Current values from the "[A]" table are passed on exactly as read.
                            ' Unlike the other branches, this loop does not normalize "OL".
                            Str_GraphData = Ary_GraphData(0).DataSet.Tables(Str_TableName).Rows(Int_DispIndex).Item(Int_GridPos + 6).ToString
                            If Double.TryParse(Str_GraphData, Dbl_Work) Then
                            End If
                        Else
                            Str_GraphData = ""
                        End If
                        ' データ格納	
                        Ary_DspVP_A(Int_GridPos) = Str_GraphData
                    Next

                    Prv_FCSGRADR.Interval = Arg_Interval
                    Prv_FCSGRADR.DspDataName_Harm = Ary_GridList
                    Prv_FCSGRADR.DspDataCount = CONST_HMDATA1
                    Prv_FCSGRADR.GraphColor = Ary_SerColor
                    Prv_FCSGRADR.DisplayData_Deg = Ary_DspValue
                    Prv_FCSGRADR.DisplayData_A = Ary_DspVP_A
                ' The Vadeg case sends one array of values from table 0 to the column form and
                ' sets no threshold on it.
                Case "SCATE_Vadeg"
                    If Arg_Interval = CONST_INTERVAL1 Then
                        Int_DispGraphNum = CONST_HMDATA1
                    Else
                        Int_DispGraphNum = CONST_HMDATA
                    End If
                    ReDim Ary_DspVP_V(Int_DispGraphNum)
                    For Int_GridPos = 0 To Int_DispGraphNum
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then
                            Str_GraphData = Ary_GraphData(0).Rows(Int_DispIndex).Item(Int_GridPos + 6).ToString
                            If Double.TryParse(Str_GraphData, Dbl_Work) Then
                            Else
                                If Trim(Str_GraphData).ToUpper = "OL" Then Str_GraphData = "OL"
                            End If
                        Else
                            Str_GraphData = ""
                        End If

                        Ary_DspVP_V(Int_GridPos) = Str_GraphData
                    Next
                    Prv_FCSGCOLM.Interval = Arg_Interval
                    Prv_FCSGCOLM.DspDataCount = CONST_HMDATA1
                    Prv_FCSGCOLM.DspDataName = Ary_GridList
                    Prv_FCSGCOLM.DisplayData = Ary_DspVP_V

                Case "SCATE_W"
                    If Arg_Interval = CONST_INTERVAL1 Then
                        Int_DispGraphNum = CONST_HMDATA1
                    Else
                        Int_DispGraphNum = CONST_HMDATA
                    End If
                    ReDim Ary_DspValue(Int_DispGraphNum)
                    For Int_GridPos = 0 To Int_DispGraphNum
                        If Int_DispIndex < Ary_GraphData(0).Rows.Count Then
                            Str_GraphData = Ary_GraphData(0).Rows(Int_DispIndex).Item(Int_GridPos + 6).ToString
                            If Double.TryParse(Str_GraphData, Dbl_Work) Then
                            Else
                                If Trim(Str_GraphData).ToUpper = "OL" Then Str_GraphData = "OL"
                            End If
                        Else
                            Str_GraphData = ""
                        End If

                        Ary_DspValue(Int_GridPos) = Str_GraphData
                    Next
                    Prv_FCSGCOLM.Interval = Arg_Interval
                    Prv_FCSGCOLM.DspDataCount = CONST_HMDATA1
                    Prv_FCSGCOLM.DspDataName = Ary_GridList
                    Prv_FCSGCOLM.DisplayData = Ary_DspValue
                Case Else
                    ' Other subcategories under Mdi_FSHMMAIN fall back to the legend text lines
                    ' for Prv_FCSGDATA.
                    Prv_FCSGDATA.DisplayData = Ary_Disp
            End Select
        End If

    End Sub
#End Region

#Region "凡例マウスダウン処理(Dgr_Legend_CellClick)"
    ''' <summary>
    ''' 凡例マウスダウン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Dgr_Legend_CellClick(ByVal sender As System.Object, _
     ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
     Handles Dgr_Legend.CellClick
        Dim myDialog As New ColorDialog
        ' The row's SERIES_INDEX cell maps the clicked row to its Ary_GraphSeries entry.
        If e.ColumnIndex = CInt(LegendColumns.VISIBLE) Then
            Dim Int_DispRowNo As Integer = e.RowIndex
            Dim Int_Index As Integer = CInt(Dgr_Legend.Rows(Int_DispRowNo).Cells(CInt(LegendColumns.SERIES_INDEX)).Value)
            Ary_GraphSeries(Int_Index).Enabled = Not Ary_GraphSeries(Int_Index).Enabled
            ' The stored Enabled flag and the chart series change together, so the state survives
            ' a RefreshGraph, which copies Enabled to the new chart series.
            Cht_Graph.Series(Ary_GraphSeries(Int_Index).Series).Enabled = Ary_GraphSeries(Int_Index).Enabled
            If Ary_GraphSeries(Int_Index).Enabled = True Then
                Dgr_Legend.Rows(Int_DispRowNo).Cells(CInt(LegendColumns.VISIBLE)).Value = New Bitmap(My.Resources.select_on)
            Else
                Dgr_Legend.Rows(Int_DispRowNo).Cells(CInt(LegendColumns.VISIBLE)).Value = New Bitmap(My.Resources.select_off)
            End If
        ElseIf e.ColumnIndex = CInt(LegendColumns.COLOR) Then
            ' The dialog opens on the current color, which is also offered as its only custom
            ' color.
            myDialog.Color = CType(Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor, Color)
            myDialog.AllowFullOpen = True
            myDialog.FullOpen = True
            myDialog.AnyColor = True
            myDialog.SolidColorOnly = False
            myDialog.CustomColors = New Integer() {ColorTranslator.ToWin32(CType(Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor, Color))}
            myDialog.ShowHelp = False
            If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = myDialog.Color
                Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.SelectionBackColor = myDialog.Color
                ' The cell value becomes hex RRGGBB text without alpha. For example, R 255, G 128,
                ' B 0 gives "FF8000".
                Dgr_Legend.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = String.Format("{0:X2}{1:X2}{2:X2}", myDialog.Color.R, myDialog.Color.G, myDialog.Color.B)
                ' The SERIES_INDEX cell maps the row to Ary_GraphSeries, whose stored color and
                ' chart series are both updated.
                Dim Int_ColorIndex As Integer = CInt(Dgr_Legend.Rows(e.RowIndex).Cells(CInt(LegendColumns.SERIES_INDEX)).Value)
                Ary_GraphSeries(Int_ColorIndex).Color = myDialog.Color
                Cht_Graph.Series(Ary_GraphSeries(Int_ColorIndex).Series).Color = myDialog.Color
            End If
        End If
    End Sub
#End Region

#Region "グラフ再描画処理(RefreshGraph)"
    ''' <summary>
    ''' グラフ再描画処理
    ''' </summary>
    ''' <param name="Arg_SeriesRefresh">系列変更フラグ</param>
    ''' <remarks></remarks>
    Public Sub RefreshGraph(ByVal Arg_SeriesRefresh As Boolean, Optional ByVal Arg_Interval As String = "", Optional ByVal Arg_VoltRange As String = "", Optional ByVal Arg_CurrentRange As String = "", Optional ByVal Arg_SensorType As String = "", Optional ByVal Arg_Threshold_V() As String = Nothing, Optional ByVal Arg_Threshold_A() As String = Nothing)
        '------------------------------
        ' 内部変数宣言
        '------------------------------
        Dim Ary_Chk As New Hashtable  ' 表示系列チェック数
        ' Rebuilt for each legend row with that row's table's column names, so Array.IndexOf can
        ' test whether the series column exists.
        Dim Ary_DspKey() As String = {}  ' 系列変更用表示系列名格納配列
        Dim Chk_SelectMain As Boolean 'カテゴリー表示判定
        Dim Chk_GraphDisp As Boolean '系列表示判定
        Dim Chk_SelectSub As Boolean 'サブカテゴリー表示判定
        Dim Chk_CriterionValue As Boolean = True '単位変換基準値決定用
        Dim Dat_Adjust As Double
        Dim Dat_Value As Double
        ' Prv_MaxValue and Prv_MinValue start at 0, so this flag makes the first parsed value seed
        ' both of them. Without it, data that is all positive would keep a minimum of 0.
        Dim Chk_FirstValueFlag As Boolean = True '初回移行の処理用
        '------------------------------
        ' 描画前設定
        '------------------------------
        Prv_MaxValue = Nothing
        ' Assigning Nothing to a Double stores 0. Both extremes are recomputed from the points on
        ' every call that draws.
        Prv_MinValue = Nothing
        '描画中一時停止
        Cht_Graph.SuspendLayout()
        ' Both controls stay suspended until the ResumeLayout calls at the end, which run on every
        ' path because only If blocks lie in between.
        Dgr_Legend.SuspendLayout()

        '----内部変数設定
        Prv_Interval = Arg_Interval
        ' Saved for Fnc_DispValue calls made through CursorPos. The optional parameters default to
        ' "" and Nothing, so a call without them replaces the earlier values too.
        Prv_VoltRange = Arg_VoltRange
        Prv_CurrentRange = Arg_CurrentRange
        Prv_SensorType = Arg_SensorType
        Prv_Threshold_V = Arg_Threshold_V
        Prv_Threshold_A = Arg_Threshold_A

        '------------------------------
        ' 内部変数宣言
        '------------------------------
        Dim Int_DataPos As Integer                          'データノ位置格納変数
        Dim Int_GridPos As Integer                          'グリットビュー位置設定変数
        Dim Int_GridPosCount As Integer                     'グリットビュー行数格納変数
        Dim Int_RowPos As Integer                           'データ行位置格納変数
        Dim Int_RowCount As Integer                         'データ行数格納変数
        Dim Int_Index As Integer                            '系列位置格納変数
        Dim Int_KeyPos As Integer                           '系列名位置格納変数
        Dim Ser_Draw As System.Windows.Forms.DataVisualization.Charting.Series    'グラフ系列描画格納変数
        Dim GraSer_Draw As Cls_GraphSereis                  'グラフ系列描画格納変数
        Dim Str_Series As String                            'グラフ系列データ名格納変数  
        Dim Str_SeriesName As String                        '系列名格納変数
        Dim Mark As String                                  '凡例表示マーク格納変数
        Dim Flt_Font As Single                              '文字フォントサイズ格納変数
        Dim Int_SerPos As Integer                           '系列の位置格納変数 
        Dim Int_ColPos As Integer                           'カラム位置格納変数


        ' 描画対象データがない場合は、描画処理を実施しない
        With Cht_Graph
            ' With no tables or no series nothing is cleared or drawn, and Prv_DisplayAdjust stays
            ' as it was, so the next call with data still rebuilds everything.
            If Ary_GraphData.Length <= 0 Or Ary_GraphSeries.Length <= 0 Then
                ' 処理なし
            Else
                ' 初期化要求時の処理
                If Arg_SeriesRefresh Or Prv_DisplayAdjust Then
                    ' 描画系列を初期化
                    DisplayGraphSeriesCount = 0

                    ' データを削除
                    If Prv_FullScaleMode Then
                        ' The title is looked up by the name "Title_Main" and shown only in
                        ' full-scale mode, where the legend with the subcategory checkbox is
                        ' collapsed.
                        .Titles("Title_Main").Text = Prv_SubCategoryName
                        .Titles("Title_Main").Visible = True
                    Else
                        .Titles("Title_Main").Text = ""
                        .Titles("Title_Main").Visible = False
                    End If
                    ' All chart series are removed so they are added again below in
                    ' Ary_GraphSeries order. This is the order the legend rows and both point
                    ' passes follow.
                    .Series.Clear()

                    '凡例を削除
                    Dgr_Legend.Rows.Clear()
                    '基準時刻
                    With .Series.Add(CONST_SERIES_BASE_TIME)
                        ' BASETIME is the first series added after Clear, so it is chart series 0.
                        ' Legend row n matches chart series n+1 only while every later chart
                        ' series has a legend row in the same order.
                        .ChartType = DataVisualization.Charting.SeriesChartType.RangeColumn
                        ' A RangeColumn point has a low and a high Y value. The points start at
                        ' (0, 0) and are widened later to the whole axis for rows with status
                        ' codes.
                        .Enabled = True
                        .Color = Color.FromArgb(255, Color.LightGray)
                        .SetCustomProperty("PointWidth", "2.0")
                    End With

                    ' グラフ系列表示制御処理
                    For Int_SerPos = 0 To Ary_GraphSeries.Length - 1
                        ' Series are visited in array order, and this order decides chart series
                        ' order, legend row order and which names are already in Ary_Chk when a
                        ' data number 2 series is checked.
                        GraSer_Draw = Ary_GraphSeries(Int_SerPos)
                        Str_Series = GraSer_Draw.Series
                        Str_SeriesName = GraSer_Draw.Name
                        ' A series whose data number has no table, or whose table has no rows,
                        ' gets neither a chart series nor a legend row.
                        Int_DataPos = GraSer_Draw.GraphDataNo

                        ' 依据するデータが存在しない場合は、処理を行わない
                        If Int_DataPos >= Ary_GraphData.Length Then
                            ' 処理なし
                        ElseIf Ary_GraphData(Int_DataPos).Rows.Count <= 0 Then
                            ' 処理なし
                        Else
                            ' 表示要否判定
                            If Int_DataPos = 2 Then
                                ' Data number 2 bypasses the category dictionaries. Its series are
                                ' judged by Ary_Chk below instead.
                                Chk_SelectMain = True
                                Chk_SelectSub = True
                            Else
                                ' DicValue looks up the category code in this table's dictionary,
                                ' with "False" as the fallback text. CBool turns the "True" or
                                ' "False" text into a Boolean, and the subcategory uses the same
                                ' lookup.
                                Chk_SelectMain = CBool(DicValue(Ary_DicGraphDisplay(Int_DataPos), Prv_CategoryCode,
                                                      "False"))         ' カテゴリー
                                Chk_SelectSub = CBool(DicValue(Ary_DicGraphDisplay(Int_DataPos), Prv_SubCategoryCode,
                                                         "False")) ' サブカテゴリー

                            End If
                            ' A series is considered only when both its category and its
                            ' subcategory are switched on for its data number.
                            If Chk_SelectMain = True Then
                                If Chk_SelectSub = True Then
                                    If Int_DataPos <> 2 Then    '文字列の場合
                                        ' 表示制御
                                        Chk_GraphDisp = CBool(DicValue(Ary_DicGraphDisplay(Int_DataPos), Str_SeriesName,
                                                             "False"))
                                        ' 表示系列チェック数積算
                                        If Chk_GraphDisp = True Then
                                            ' Remembers switched-on names so that a data number 2
                                            ' series with the same name is drawn as well.
                                            Ary_Chk(Str_SeriesName) = True
                                        End If
                                    Else
                                        ' For example, if "AVG1" under data number 0 is switched
                                        ' on and comes earlier in the array, an "AVG1" series
                                        ' under data number 2 is drawn too. A later-added one is
                                        ' not.
                                        Chk_GraphDisp = Ary_Chk.ContainsKey(Str_SeriesName) '数値の場合
                                    End If
                                    ' グラフ描画
                                    If Chk_GraphDisp = True Then
                                        ' グラフ表示数加算
                                        DisplayGraphSeriesCount += 1
                                        ' The chart series is named with the
                                        ' Cls_GraphSereis.Series key, which every later
                                        ' Cht_Graph.Series(...) lookup uses.
                                        Ser_Draw = .Series.Add(Str_Series)
                                        '系列設定
                                        With Ser_Draw
                                            ' データ描画用配列内容に応じて、プロパティの値を設定する
                                            Select Case Prv_GraphType
                                                ' Both branches choose a line chart. The
                                                ' power-factor case differs later, in how values are
                                                ' mapped and how the axis is fixed.
                                                Case Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString
                                                    .ChartType = DataVisualization.Charting.SeriesChartType.Line
                                                Case Else
                                                    .ChartType = DataVisualization.Charting.SeriesChartType.Line
                                            End Select
                                            .Color = GraSer_Draw.Color
                                            .Enabled = GraSer_Draw.Enabled
                                            ' Empty points are drawn at zero with a light-gray
                                            ' dashed segment. The second pass marks "----" and
                                            ' status-code rows as empty.
                                            .CustomProperties = "EmptyPointValue = Zero"
                                            With .EmptyPointStyle
                                                .Color = Color.LightGray
                                                .BorderWidth = 1
                                                .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
                                            End With
                                        End With
                                        With Dgr_Legend
                                            ' The legend row is added only when table 0's columns
                                            ' contain the name with table 0's name removed. This
                                            ' test uses table 0 even for series from other tables.
                                            If Ary_GraphData(0).Columns.Contains(GraSer_Draw.Name.Replace(Ary_GraphData(0).TableName, "")) Then
                                                ' Rows.Add returns the new row's index, and all
                                                ' cells of that row are filled through it.
                                                Int_GridPos = Dgr_Legend.Rows.Add()

                                                If GraSer_Draw.Enabled = True Then
                                                    Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.VISIBLE)).Value = _
                                                        New Bitmap(My.Resources.select_on)
                                                Else
                                                    Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.VISIBLE)).Value = _
                                                        New Bitmap(My.Resources.select_off)
                                                End If
                                                Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.COLOR)).Style.BackColor = GraSer_Draw.Color
                                                Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.COLOR)).Style.SelectionBackColor = GraSer_Draw.Color

                                                Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).Style.Font = Dgr_Legend.DefaultCellStyle.Font

                                                ' Under Mdi_FSHMMAIN the name is shown without a
                                                ' "[n]" mark. If it is wider than the cell, the font
                                                ' is shrunk to fit.
                                                If Me.ParentForm.MdiParent.Name = "Mdi_FSHMMAIN" Then
                                                    Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).Value = _
                                                    GraSer_Draw.DisplayName.Replace("[" & Prv_Unit & "]", "")
                                                    If Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).Size.Width < _
                                                       Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).PreferredSize.Width Then
                                                        'フォントサイズリセット
                                                        'フォント名定数定義でもいいのだが、該当処理以外の処理で使われない為、ローカル変数とする。
                                                        Flt_Font = CType(Dgr_Legend.DefaultCellStyle.Font.Size, Single)
                                                        ' The font is scaled by 90% of the ratio of cell
                                                        ' width to preferred width. For example, 9 pt in a
                                                        ' 90-pixel cell needing 120 pixels gives 9 * 0.9 *
                                                        ' 90 / 120 = 6.075 pt.
                                                        Flt_Font = Flt_Font * CType(0.9 * Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).Size.Width / Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).PreferredSize.Width, Single)
                                                        Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).Style.Font = _
                                                            New Font(Dgr_Legend.DefaultCellStyle.Font.FontFamily, _
                                                                     Flt_Font, System.Drawing.FontStyle.Regular)
                                                    End If
                                                Else
                                                    '定数設定
                                                    If Int_DataPos = 2 Then
                                                        ' The mark is the data number plus one, so data
                                                        ' numbers 0 and 1 show "[1]" and "[2]", while data
                                                        ' number 2 uses the MarkSum resource text.
                                                        Mark = My.Resources.MarkSum
                                                    Else
                                                        Mark = (Int_DataPos + 1).ToString
                                                    End If
                                                    Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.DISPLAYNAME)).Value = _
                                                        "[" & Mark & "]" & GraSer_Draw.DisplayName.Replace("[" & Prv_Unit & "]", "")
                                                End If
                                                Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.VALUE)).Value = ""
                                                Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.UNIT)).Value = Prv_Unit
                                                Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.NAME)).Value = GraSer_Draw.Name
                                                ' These two hidden cells are the only link from a
                                                ' legend row back to its series and its table. Both
                                                ' point passes and Fnc_DispValue rely on them.
                                                Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.SERIES_INDEX)).Value = GraSer_Draw.Index
                                                Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.GRAPH_DATA_NO)).Value = Int_DataPos
                                            End If
                                        End With
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
                'グラフ表示系列がある時
                If DisplayGraphSeriesCount > 0 Then
                    ' Both loops use upper indices. Table 0's row count sets the number of points
                    ' for every series, including series read from other tables.
                    Int_GridPosCount = Dgr_Legend.RowCount - 1
                    Int_RowCount = Ary_GraphData(0).Rows.Count - 1
                    '------------------------------
                    ' 系列データ設定
                    '------------------------------
                    'グラフ系列個数LOOP開始
                    For Int_GridPos = 0 To Int_GridPosCount
                        ' Each legend row leads to its series, the series to its table, and its
                        ' name without the table name to the column.
                        Int_Index = CInt(Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.SERIES_INDEX)).Value)
                        Int_DataPos = Ary_GraphSeries(Int_Index).GraphDataNo
                        Str_Series = Ary_GraphSeries(Int_Index).Series
                        Str_SeriesName = Ary_GraphSeries(Int_Index).Name.Replace(Ary_GraphData(Int_DataPos).TableName, "")
                        '系列クリア
                        .Series(Str_Series).Points.Clear()

                        ' The column list depends only on the row's table and is rebuilt once per
                        ' legend row.
                        ReDim Ary_DspKey(-1)
                        For Int_ColPos = 0 To Ary_GraphData(Int_DataPos).Columns.Count - 1
                            ReDim Preserve Ary_DspKey(Int_ColPos)
                            Ary_DspKey(Int_ColPos) = Ary_GraphData(Int_DataPos).Columns(Int_ColPos).ColumnName
                        Next
                        'グラフデータ行数LOOP開始
                        For Int_RowPos = 0 To Int_RowCount
                            ' If the column is missing, no points are added for the series at all,
                            ' and the second pass skips it by the same test.
                            Int_KeyPos = Array.IndexOf(Ary_DspKey, Str_SeriesName)
                            ' A row past the end of this series' own table, or a cell that does
                            ' not parse, still adds a 0 point. This keeps point i aligned with row
                            ' i for the second pass.
                            If Int_KeyPos >= 0 Then
                                ' 数値が取得できる場合と、できない場合の処理
                                If Int_RowPos < Ary_GraphData(Int_DataPos).Rows.Count AndAlso _
                                    Double.TryParse(Ary_GraphData(Int_DataPos).Rows(Int_RowPos).Item(Str_SeriesName).ToString, Dat_Value) Then

                                    Select Case Prv_GraphType
                                        Case Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString
                                            ' 位相の場合は、-1を基準に値を調整する
                                            If Dat_Value >= 0 Then
                                                ' Power-factor values are moved into the fixed range
                                                ' 1 to 3. For example, 0.8 gives -1 + 0.8 + 2 = 1.8,
                                                ' -0.8 gives 1 - 0.8 + 2 = 2.2, and 0 gives 1.
                                                Dat_Adjust = -1 + Dat_Value + CONST_ADJUST_GRAPH_PF
                                            Else
                                                Dat_Adjust = 1 + Dat_Value + CONST_ADJUST_GRAPH_PF
                                            End If

                                            ' The tooltip shows the original value, not the
                                            ' shifted one that was plotted.
                                            With .Series(Str_Series).Points.Add(Dat_Adjust)
                                                .ToolTip = AutoUnitFormat(Dat_Value, CONST_FORMAT_GRAPH_NUM)
                                            End With
                                        Case Mod_MCALKEWC.GraphType.GRAS_LINE_NOUNIT.ToString

                                            Dat_Adjust = Dat_Value
                                            .Series(Str_Series).Points.Add(Dat_Value).ToolTip = AutoUnitFormat(Dat_Value, "0.0000")
                                        Case Else

                                            Dat_Adjust = Dat_Value
                                            .Series(Str_Series).Points.Add(Dat_Value).ToolTip = AutoUnitFormat(Dat_Value, CONST_FORMAT_GRAPH_NUM)
                                    End Select

                                    ' The extremes are taken over plotted (adjusted) values of
                                    ' every series. Placeholder 0 points for non-numeric cells are
                                    ' not included.
                                    If (Dat_Adjust > Prv_MaxValue) Or (Chk_FirstValueFlag = True) Then
                                        Prv_MaxValue = Dat_Adjust
                                    End If

                                    If (Dat_Adjust < Prv_MinValue) Or (Chk_FirstValueFlag = True) Then
                                        Prv_MinValue = Dat_Adjust
                                    End If
                                    ' Cleared after the first parsed value, so all later values
                                    ' compare against real extremes.
                                    Chk_FirstValueFlag = False

                                Else
                                    ' データ不在時の処理
                                    .Series(Str_Series).Points.Add(0)
                                End If
                            End If
                        Next

                    Next

                    ' スケール設定
                    If Ary_GraphData(0).Rows.Count <> Prv_GraphDataCount Then
                        ' The X scale is recalculated only when table 0's row count changes.
                        ' Prv_GraphDataCount starts at -1, so the first draw always sets it.
                        Prv_GraphDataCount = Ary_GraphData(0).Rows.Count

                        With .ChartAreas(0)
                            .AxisX.Minimum = 1
                            ' X runs from 1 to the larger of the row count and
                            ' DisplayGraphDataNum. For example, 80 rows with a display number of
                            ' 100 give a maximum of 100, which leaves room on the right.
                            .AxisX.Maximum = Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum)
                            ' Grid lines fall every fifth of the span, at least 1. For example,
                            ' 120 gives 24, and 3 gives 3 \ 5 = 0, which becomes 1.
                            .AxisX.MajorGrid.Interval = Math.Max(Math.Max(Prv_GraphDataCount, Prv_DisplayGraphDataNum) \ CONST_AXIS_Y_INTERVAL_NUM, 1)
                        End With
                    End If

                    Select Case Prv_GraphType
                        Case Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString
                            ' 位相の場合は、-1を基準に値を調整する
                            .ChartAreas(0).AxisY.Minimum = 1
                            ' Fixed 1 to 3, the range that the power-factor mapping above
                            ' produces, so zooming and automatic scaling are not used for this
                            ' type.
                            .ChartAreas(0).AxisY.Maximum = 3
                            With .ChartAreas(0).AxisY
                                .Interval = 0.5
                                ' Replaces any earlier labels with five fixed texts at positions 2
                                ' to 6 at an interval of 0.5.
                                .CustomLabels.Clear()
                                .CustomLabels.Add(6, 0, "-0.0")
                                .CustomLabels.Add(5, 0, "-0.5")
                                .CustomLabels.Add(4, 0, "1.0")
                                .CustomLabels.Add(3, 0, "+0.5")
                                .CustomLabels.Add(2, 0, "+0.0")
                            End With
                        Case Mod_MCALKEWC.GraphType.GRAS_LINE_NOUNIT.ToString

                            ' Unitless data is widened to reach at least -1 and +1 when its
                            ' extremes lie just inside them. For example, a minimum of -0.3
                            ' becomes -1 and a maximum of 0.6 becomes 1.
                            If ((Prv_MinValue > -1) And (Prv_MinValue <= 0)) Then
                                Prv_MinValue = -1
                            End If
                            If ((Prv_MaxValue > 0) And (Prv_MaxValue < 1)) Then
                                Prv_MaxValue = 1
                            End If

                            ' Fnc_SetScaleY sets AxisY.Minimum and Maximum from the extremes, and
                            ' Fnc_DisplayScaleY then builds the labels from the resulting view, so
                            ' the order of these two calls matters.
                            Fnc_SetScaleY(Prv_MinValue, Prv_MaxValue, False)
                            Fnc_DisplayScaleY()
                        Case Else
                            Fnc_SetScaleY(Prv_MinValue, Prv_MaxValue, False)
                            Fnc_DisplayScaleY()

                    End Select


                    ' 基準時刻の設定
                    With .Series(CONST_SERIES_BASE_TIME)
                        ' One (0, 0) range point per row of table 0, so every row has a BASETIME
                        ' point whose range the status-code branch below can set.
                        .Points.Clear()
                        For Int_RowPos = 0 To Ary_GraphData(0).Rows.Count - 1
                            .Points.Add(New Double() {0, 0})
                        Next
                    End With


                    '系列データ設定
                    For Int_GridPos = 0 To Int_GridPosCount

                        ' グリッドの位置と番号の関連付け
                        Int_Index = CInt(Dgr_Legend.Rows(Int_GridPos).Cells(CInt(LegendColumns.SERIES_INDEX)).Value)
                        ' The second pass maps rows the same way as the first and only styles the
                        ' points already added. It indexes Points by row, so it relies on the
                        ' first pass having added one point per row.
                        Int_DataPos = Ary_GraphSeries(Int_Index).GraphDataNo
                        Str_Series = Ary_GraphSeries(Int_Index).Series
                        Str_SeriesName = Ary_GraphSeries(Int_Index).Name.Replace(Ary_GraphData(Int_DataPos).TableName, "")

                        ReDim Ary_DspKey(-1)
                        For Int_ColPos = 0 To Ary_GraphData(Int_DataPos).Columns.Count - 1
                            ReDim Preserve Ary_DspKey(Int_ColPos)
                            Ary_DspKey(Int_ColPos) = Ary_GraphData(Int_DataPos).Columns(Int_ColPos).ColumnName
                        Next
                        '------------------------------
                        ' 系列データ設定
                        '------------------------------
                        For Int_RowPos = 0 To Int_RowCount
                            ' The same column test as the first pass, so series that got no points
                            ' are skipped here too.
                            Int_KeyPos = Array.IndexOf(Ary_DspKey, Str_SeriesName)
                            If Int_KeyPos >= 0 Then
                                ' 数値が取得できる場合と、できない場合の処理
                                If Int_RowPos < Ary_GraphData(Int_DataPos).Rows.Count Then
                                    ' 最終行の系列に対してNULL(---)が削除される不具合を修正
                                    Select Case Trim(Ary_GraphData(Int_DataPos).Rows(Int_RowPos).Item(Str_SeriesName).ToString)
                                        ' "----" rows become empty points with a gray cross and a
                                        ' "----" tooltip. EmptyPointStyle draws the gap as a
                                        ' dashed gray segment.
                                        Case "----"
                                            .Series(Str_Series).Points(Int_RowPos).IsEmpty = True
                                            .Series(Str_Series).Points(Int_RowPos).MarkerColor = Color.Gray
                                            .Series(Str_Series).Points(Int_RowPos).MarkerBorderWidth = 0
                                            .Series(Str_Series).Points(Int_RowPos).MarkerSize = 7
                                            .Series(Str_Series).Points(Int_RowPos).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                                            .Series(Str_Series).Points(Int_RowPos).ToolTip = "----"
                                        ' "OL" rows are plotted at the current axis maximum with a
                                        ' cross. This is why this pass runs after the Y scale was
                                        ' set above.
                                        Case "OL"
                                            .Series(Str_Series).Points(Int_RowPos).MarkerBorderWidth = 0
                                            .Series(Str_Series).Points(Int_RowPos).MarkerSize = 7
                                            .Series(Str_Series).Points(Int_RowPos).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                                            .Series(Str_Series).Points(Int_RowPos).SetValueY(.ChartAreas(0).AxisY.Maximum)
                                            .Series(Str_Series).Points(Int_RowPos).ToolTip = "OL"
                                        ' For these status codes the series point is hidden, and
                                        ' only legend row 0 stretches the BASETIME bar for that
                                        ' row from axis minimum to axis maximum, so each such row
                                        ' gets one bar however many series there are.
                                        Case "TZBG", "TZED", "LWBT", "PWON", "PWOF", "SDIN", "STBY"
                                            ' "-------"対策
                                            .Series(Str_Series).Points(Int_RowPos).IsEmpty = True
                                            If Int_GridPos = 0 Then
                                                ' 基準時刻への(Min/Max)値設定
                                                .Series(CONST_SERIES_BASE_TIME).Points(Int_RowPos).SetValueY(.ChartAreas(0).AxisY.Minimum, .ChartAreas(0).AxisY.Maximum)
                                            End If
                                        ' Ordinary values get a small circle marker.
                                        Case Else
                                            .Series(Str_Series).Points(Int_RowPos).MarkerBorderWidth = 0
                                            .Series(Str_Series).Points(Int_RowPos).MarkerSize = 3
                                            .Series(Str_Series).Points(Int_RowPos).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                                    End Select
                                Else
                                    ' データ不在時の処理
                                    .Series(Str_Series).Points(Int_RowPos).IsEmpty = True
                                End If
                            End If
                        Next
                    Next

                    '単位調整後の処理
                    If Arg_SeriesRefresh Or Prv_DisplayAdjust Then
                        ' カーソル位置を初期化
                        CursorPos = Prv_CursorPos
                    End If

                    ' グラフ表示
                    Me.Visible = True
                    ' Prv_DisplayAdjust is True only before the first non-empty draw. On that draw
                    ' DoEvents lets the control, just made visible, paint before the method
                    ' returns.
                    If Prv_DisplayAdjust Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    ' それ以外
                Else

                    ' コントロール非表示
                    Me.Visible = False

                    'グラフ使用せずを初期化
                    Chk_Select.Checked = False

                End If

                ' After the first draw with data, later calls with Arg_SeriesRefresh False keep
                ' the series and legend rows and only refill the points and the scale.
                Prv_DisplayAdjust = False

            End If
        End With

        '描画処理開始
        Cht_Graph.ResumeLayout()
        ' Layout resumes in the same order it was suspended, including the path where nothing was
        ' drawn.
        Dgr_Legend.ResumeLayout()
    End Sub
#End Region

#Region "ドラッグ位置判定処理(Fnc_GetDragPosition)"

#Region "チャートマウスダウン処理(Cht_Graph_MouseDown)"
    ''' <summary>
    ''' チャートマウスダウン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_Graph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseDown
        If Prv_FullScaleMode Then Exit Sub
        ' The power-factor axis is fixed at 1 to 3, so no zoom drag can start on it.
        If Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString Then Exit Sub

        ' 左クリックの場合
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' スケールアップ開始の場合
            Prv_DragingInGraph = True
            ' The zone comes from the most recent Cht_Graph_MouseMove, so a press counts as a
            ' scale press only if the pointer was last seen in the SCALE zone.
            Select Case Prv_HorizontalPositionInGraph
                Case HorizontalPositionInGraph.SCALE
                    Prv_DragModeInGraph = DragModeInGraph.SCALE_CHANGE
                    ' チャートカーソル移動開始
                    Prv_CursorY1 = Fnc_GetPixToVal(e.Y)
                    ' The starting Y value, clamped to the axis, is kept in Prv_CursorY1 for the
                    ' selection band and for the zoom at release.
                    Cht_Graph.ChartAreas(0).CursorY.Position = Prv_CursorY1
            End Select

        End If
    End Sub
#End Region

#End Region

#Region "チャートマウスムーブ処理(Cht_Graph_MouseMove)"
    ''' <summary>
    ''' チャートマウスムーブ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_Graph_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseMove
        If Prv_FullScaleMode Then Exit Sub

        ' The zone is recomputed on every move. Inside the chart it is SCALE, SCROLLBAR or CHART,
        ' and OUTSIDE only when the pointer is past the chart's client edges.
        Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.OUTSIDE
        Dim Int_Y As Integer = e.Y
        Dim Int_X As Integer = e.X
        Dim Int_PixelTmp As Integer

        With Cht_Graph
            ' 状態を判別
            If Int_Y < 0 Or Int_Y > .ClientSize.Height _
                Or Int_X < 0 Or Int_X > .ClientSize.Width Then
                Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.OUTSIDE
            Else
                ' グラフ範囲内
                Try
                    ' The pixel of X value 1 marks the left edge of the data. If converting fails,
                    ' the fallback uses InnerPlotPosition.X percent of the width, so 400 pixels at
                    ' 25% give 100.
                    Int_PixelTmp = CInt(.ChartAreas(0).AxisX.ValueToPixelPosition(1))
                Catch ex As Exception
                    Int_PixelTmp = Math.Max(CInt(Cht_Graph.ClientSize.Width * _
                                                     (.ChartAreas(0).InnerPlotPosition.X / 100)), 0)
                End Try
                If Int_X > Int_PixelTmp Then
                    Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.CHART
                Else
                    ' 座標換え
                    Int_PixelTmp -= CInt(Cht_Graph.ChartAreas(0).AxisY.ScrollBar.Size)
                    ' 座標範囲内
                    If Int_X > Int_PixelTmp Then
                        ' The strip just left of the data, as wide as the Y scrollbar, is
                        ' SCROLLBAR. For example, data starting at pixel 100 with a 17-pixel bar
                        ' gives 84 to 100, and anything further left is SCALE.
                        Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.SCROLLBAR
                    Else
                        Prv_HorizontalPositionInGraph = HorizontalPositionInGraph.SCALE
                    End If
                End If
            End If
        End With

        Select Case Prv_DragModeInGraph
            Case DragModeInGraph.SCALE_CHANGE

                ' スケールアップの場合	
                ' チャートカーソル位置決定	
                Prv_CursorY2 = Fnc_GetPixToVal(e.Y)
                ' During a zoom drag the cursor follows the pointer, and the selection band spans
                ' from the press value to the current value in either direction.
                Cht_Graph.ChartAreas(0).CursorY.Position = Prv_CursorY2
                Cht_Graph.ChartAreas(0).CursorY.SetSelectionPosition(Prv_CursorY1, Prv_CursorY2)
            Case Else
                ' マウスカーソル変更
                Select Case Prv_HorizontalPositionInGraph
                    Case HorizontalPositionInGraph.SCALE
                        ' The vertical-move cursor marks the scale strip as draggable, except for
                        ' power-factor graphs, where MouseDown refuses to start a zoom.
                        If Prv_GraphType <> Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString Then
                            Me.Cursor = Cursors.NoMoveVert
                        Else
                            Me.Cursor = Cursors.Default
                        End If
                    Case Else
                        Me.Cursor = Cursors.Default
                End Select
        End Select

    End Sub
#End Region

#Region "チャートマウスうアップ処理(Cht_Graph_MouseUp)"
    ''' <summary>
    ''' チャートマウスアップ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_Graph_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cht_Graph.MouseUp
        If Prv_FullScaleMode Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only a running zoom drag is applied. A release in any other state just restores the
            ' default cursor.
            Select Case Prv_DragModeInGraph
                ' スケールアップ中の場合
                Case DragModeInGraph.SCALE_CHANGE
                    ' チャートカーソル位置決定
                    Prv_CursorY2 = Fnc_GetPixToVal(e.Y)
                    ' スケール設定
                    Fnc_SetScaleY(Prv_CursorY1, Prv_CursorY2, True)
                    ' Arg_Zoom True skips the equal-ends padding and the zero base, and keeps the
                    ' zoom-ratio limit. The labels are then rebuilt for the new view.
                    Fnc_DisplayScaleY()

                    ' チャートカーソルを初期化
                    Cht_Graph.ChartAreas(0).CursorY.LineWidth = 0
                    ' Hides the band so the next drag starts with no selection left over.
                    Cht_Graph.ChartAreas(0).CursorY.SetSelectionPosition(0, 0)

                    ' ドラッグ中フラグを初期化	
                    Prv_DragingInGraph = False
                    ' Ends the drag so that MouseMove goes back to only updating the cursor shape.
                    Prv_DragModeInGraph = DragModeInGraph.OFF
            End Select
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region

    ''' <summary>
    ''' チャートリサイズ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_Graph_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cht_Graph.Resize

        Try
            If Cht_Graph.ChartAreas.Count > 0 Then
                With Cht_Graph.ChartAreas(0).InnerPlotPosition
                    ' Keeps roughly 100 pixels on the left for Y labels, as a percentage of the
                    ' width, capped at 50%. For example, 400 pixels give 25, 1000 give 10, and 150
                    ' give 66.7, which is capped to 50.
                    Dim SingAxisX As Single = CType(Math.Min(100 / Cht_Graph.ClientSize.Width * 100, 50), Single)
                    .X = SingAxisX
                    .Width = 100 - SingAxisX
                End With
            End If
        Catch ex As Exception
            '処理を行わない
        End Try

    End Sub

#Region "自動単位調整処理(Tmi_Auto_Click)"
    ''' <summary>
    ''' 自動単位調整処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Tmi_Auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ZoomReset(0) removes every saved zoom level of the Y axis and returns to the full
        ' Minimum-to-Maximum range.
        Cht_Graph.ChartAreas(0).AxisY.ScaleView.ZoomReset(0)
    End Sub
#End Region

#Region "ピクセル⇒スケール値処理(Fnc_GetPixToVal)"
    ''' <summary>
    ''' ピクセル⇒スケール値処理
    ''' </summary>
    ''' <param name="Arg_Pixel"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Fnc_GetPixToVal(ByVal Arg_Pixel As Double) As Double
        Dim Dbl_Value As Double
        With Cht_Graph
            ' Pixels are clamped to 0 to Height - 1 before conversion. For example, 500 on a
            ' 300-pixel chart becomes 299, so a drag past the edge stays on the chart.
            If Arg_Pixel >= .Height Then
                Arg_Pixel = .Height - 1
            ElseIf Arg_Pixel < 0 Then
                Arg_Pixel = 0
            End If
            Dbl_Value = .ChartAreas(0).AxisY.PixelPositionToValue(Arg_Pixel)
            ' The value is also clamped to the axis range, so the selection band and the zoom
            ' never reach past the axis ends.
            If Dbl_Value > .ChartAreas(0).AxisY.Maximum Then
                Dbl_Value = .ChartAreas(0).AxisY.Maximum
            ElseIf Dbl_Value < .ChartAreas(0).AxisY.Minimum Then
                Dbl_Value = .ChartAreas(0).AxisY.Minimum
            End If
        End With
        Return Dbl_Value
    End Function
#End Region

#Region "グラフ終了処理(CloseGraph)"
    ''' <summary>
    ''' グラフ終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CloseGraph()
        Me.Visible = False
        Chk_Select.Checked = False
        ' Setting DisplaySub False hides all three detail forms as well as the control itself.
        DisplaySub = False
        ' Resets the series count that RefreshGraph uses to decide whether the cell is shown.
        DisplayGraphSeriesCount = 0
    End Sub
#End Region

#Region "見る方向処理(Cht_Graph_AxisViewChanged)"
    ''' <summary>
    ''' 見る方向処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cht_Graph_AxisViewChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ViewEventArgs) Handles Cht_Graph.AxisViewChanged
        ' 表示調整制御
        Fnc_DisplayScaleY()
    End Sub
#End Region

#Region "一目盛当たりの値をセット(Fnc_SetScaleY)"
    ''' <summary>
    ''' 一目盛当たりの値をセット
    ''' </summary>
    ''' <param name="Arg_Y1"></param>
    ''' <param name="Arg_Y2"></param>
    ''' <remarks></remarks>
    Private Sub Fnc_SetScaleY(ByVal Arg_Y1 As Double, ByVal Arg_Y2 As Double, ByVal Arg_Zoom As Boolean)
        Dim Dbl_NewMaximum As Double
        Dim Dbl_NewMinimum As Double
        Dim Dbl_IncrementSdup As Double

        ' 補正値の設定	
        If Not Arg_Zoom And Arg_Y1 = Arg_Y2 Then
            ' Only for automatic scaling: a flat range is opened up. Both ends at 0 become 1 and
            ' -1, which then gives an axis around zero.
            If Arg_Y1 = 0 Then
                ' y1=0 y2=0
                Arg_Y1 = 1
                Arg_Y2 = -1
            Else
                ' Otherwise each end moves by 5% of itself. For example, 10 gives 10.5 and 9.5,
                ' and -10 gives -10.5 and -9.5.
                Arg_Y1 = Arg_Y1 + (Arg_Y1 * 0.05)
                Arg_Y2 = Arg_Y2 - (Arg_Y2 * 0.05)
            End If
        End If

        ' 0ベースの場合、いずれかのmin/maxが0の場合、0ベース(ゼロベースの場合)
        If Not Arg_Zoom And Prv_ZeroBase Then
            ' With ZeroBase, data on one side of zero is stretched to zero. For example, 3 to 8
            ' becomes 0 to 8, and -8 to -3 becomes -8 to 0.
            If Arg_Y1 >= 0 And Arg_Y2 >= 0 Then
                ' 正の数値の場合
                If Arg_Y1 > Arg_Y2 Then
                    Arg_Y2 = 0
                Else
                    Arg_Y1 = 0
                End If
            ElseIf Arg_Y1 <= 0 And Arg_Y2 <= 0 Then
                ' 負の場合
                If Arg_Y1 > Arg_Y2 Then
                    Arg_Y1 = 0
                Else
                    Arg_Y2 = 0
                End If
            End If
        End If

        ' Equal ends, such as a zoom press and release at the same height, change nothing.
        If Arg_Y1 <> Arg_Y2 Then
            Dim Dbl_ZoomRange As Double
            Dim Dbl_Range As Double

            ' 設定範囲取得
            Dbl_ZoomRange = Math.Abs(Cht_Graph.ChartAreas(0).AxisY.Maximum - Cht_Graph.ChartAreas(0).AxisY.Minimum)
            ' The range is measured before rounding. Both the zoom-ratio check and the choice of
            ' decimal places use this unrounded value.
            Dbl_Range = Math.Abs(Arg_Y1 - Arg_Y2)

            ' 設定固定範囲内のスケール値(最小5点以上)
            Dbl_IncrementSdup = Dbl_Range / 10
            ' The step is a tenth of the range, rounded to the same decimal places as the ends and
            ' never below that place's unit. For example, 0 to 8 gives a step of 1, and 0.12 to
            ' 0.49 gives 0.037, which rounds to 0.0 and becomes 0.1.
            If Dbl_Range > 1 Then
                Arg_Y1 = Math.Round(Arg_Y1, 0)
                Arg_Y2 = Math.Round(Arg_Y2, 0)
                Dbl_IncrementSdup = Math.Max(Math.Round(Dbl_IncrementSdup, 0), 1.0#)
            ElseIf Dbl_Range > 0.1 Then
                Arg_Y1 = Math.Round(Arg_Y1, 1)
                Arg_Y2 = Math.Round(Arg_Y2, 1)
                Dbl_IncrementSdup = Math.Max(Math.Round(Dbl_IncrementSdup, 1), 0.1)
            ElseIf Dbl_Range > 0.01 Then
                Arg_Y1 = Math.Round(Arg_Y1, 2)
                Arg_Y2 = Math.Round(Arg_Y2, 2)
                Dbl_IncrementSdup = Math.Max(Math.Round(Dbl_IncrementSdup, 2), 0.01)
            ElseIf Dbl_Range > 0.001 Then
                Arg_Y1 = Math.Round(Arg_Y1, 3)
                Arg_Y2 = Math.Round(Arg_Y2, 3)
                Dbl_IncrementSdup = Math.Max(Math.Round(Dbl_IncrementSdup, 3), 0.001)
            Else
                Arg_Y1 = Math.Round(Arg_Y1, 4)
                Arg_Y2 = Math.Round(Arg_Y2, 4)
                Dbl_IncrementSdup = Math.Max(Math.Round(Dbl_IncrementSdup, 4), 0.0001)
            End If

            ' A zoom is applied only when the axis span is at most 1000 times the selected span.
            ' For example, an axis span of 100 and a drag of 0.05 give 2000, so the drag is
            ' ignored. The ends are swapped because Zoom needs the lower value first.
            If Arg_Zoom Then
                ' スケール変更の場合

                ' 倍率制限
                If Dbl_ZoomRange / Dbl_Range <= 1000 Then
                    ' 設定区間が逆の場合(グラフの針と逆の動作を行えるようにするため)
                    If Arg_Y1 < Arg_Y2 Then
                        Cht_Graph.ChartAreas(0).AxisY.ScaleView.Zoom(Arg_Y1, Arg_Y2)
                    ElseIf Arg_Y1 > Arg_Y2 Then
                        Cht_Graph.ChartAreas(0).AxisY.ScaleView.Zoom(Arg_Y2, Arg_Y1)
                    End If
                End If

            Else
                ' スケール初期化の場合

                If Arg_Y1 < Arg_Y2 Then
                    ' 昇順系列の場合
                    Dbl_NewMinimum = Arg_Y1 - Dbl_IncrementSdup
                    ' Automatic scaling adds one step on each side. For example, 0 to 8 with a
                    ' step of 1 gives -1 to 9 before the zero-base clamp below.
                    Dbl_NewMaximum = Arg_Y2 + Dbl_IncrementSdup
                ElseIf Arg_Y1 > Arg_Y2 Then
                    ' 降順系列の場合
                    Dbl_NewMinimum = Arg_Y2 - Dbl_IncrementSdup
                    Dbl_NewMaximum = Arg_Y1 + Dbl_IncrementSdup
                ElseIf Arg_Y1 >= 0 And Arg_Y2 >= 0 Then
                    ' Reached only when the ends became equal through rounding. Both then get one
                    ' step of padding around the single value.
                    Dbl_NewMinimum = Arg_Y1 - Dbl_IncrementSdup
                    Dbl_NewMaximum = Arg_Y2 + Dbl_IncrementSdup
                ElseIf Arg_Y1 <= 0 And Arg_Y2 <= 0 Then
                    Dbl_NewMinimum = Arg_Y2 - Dbl_IncrementSdup
                    Dbl_NewMaximum = Arg_Y1 + Dbl_IncrementSdup
                End If

                ' 0ベース調整する場合
                If Arg_Y1 >= 0 And Arg_Y2 >= 0 Then
                    ' Data that is all positive never shows a negative axis, and data that is all
                    ' negative never shows a positive one. For example, -1 to 9 becomes 0 to 9.
                    If Dbl_NewMinimum < 0 Then
                        Dbl_NewMinimum = 0
                    End If
                ElseIf Arg_Y1 <= 0 And Arg_Y2 <= 0 Then
                    If Dbl_NewMaximum > 0 Then
                        Dbl_NewMaximum = 0
                    End If
                End If

                ' 設定範囲
                Cht_Graph.ChartAreas(0).AxisY.Minimum = Dbl_NewMinimum
                ' Setting the axis bounds directly changes the full range, and Fnc_DisplayScaleY
                ' then builds labels for it.
                Cht_Graph.ChartAreas(0).AxisY.Maximum = Dbl_NewMaximum
            End If
        End If
    End Sub
#End Region

#Region "スケールラベルをセット(Fnc_DisplayScaleY)"
    ''' <summary>
    ''' スケールラベルをセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Fnc_DisplayScaleY()
        Dim Dbl_YAxis As Double
        Dim Dbl_ScrollInterval As Double
        Dim Dbl_Increment As Double
        Dim Dbl_ViewSplitWork As Double
        Dim Dbl_ViewMinimumWork As Double
        Dim Dbl_ViewMaximumWork As Double
        Dim Dbl_UnitTemporary As Double
        Dim Str_Format As String
        Dim Int_Index As Integer

        ' The view values are NaN when no range is available. Labels and scroll steps are then
        ' left as they are.
        With Cht_Graph.ChartAreas(0)
            '*****   システムエラー防止処理   *****
            If Double.IsNaN(.AxisY.ScaleView.ViewMaximum) _
            Or Double.IsNaN(.AxisY.ScaleView.ViewMinimum) Then
            Else
                ' スケールラベルをセット
                ' チャートカーソル移動時の一目盛当たりの値を設定する(昇順が前提)
                Dbl_ScrollInterval = Math.Abs(.AxisY.ScaleView.ViewMaximum - .AxisY.ScaleView.ViewMinimum)
                ' 一目盛当たりの値
                Dbl_Increment = Dbl_ScrollInterval / CONST_AXIS_Y_ZOOM_CONTROL
                ' Y座標の位置を調整する
                .CursorY.Interval = Dbl_Increment
                With .AxisY.ScaleView
                    ' Scroll and cursor steps are 1/20 of the visible span. For example, a view of
                    ' 0 to 9 scrolls in steps of 0.45.
                    .SmallScrollSize = Dbl_Increment
                    .SmallScrollMinSize = Dbl_Increment
                End With
                ' 最小と最大の間隔が0の場合、処理を行わない
                If Dbl_ScrollInterval > 0 Then
                    ' スケール設定
                    If Double.IsNaN(.AxisY.ScaleView.Size) Then
                        ' Each label reaches a full view size above and below its value. Without a
                        ' zoom, Size is NaN and the visible span is used instead.
                        Dbl_ViewSplitWork = Dbl_ScrollInterval
                    Else
                        Dbl_ViewSplitWork = .AxisY.ScaleView.Size
                    End If
                    ' Five intervals give six labels. For example, a view of 0 to 9 gives labels
                    ' at 0, 1.8, 3.6, 5.4, 7.2 and 9.
                    Dbl_Increment = Dbl_ScrollInterval / CONST_AXIS_Y_INTERVAL_NUM
                    .AxisY.Interval = Dbl_Increment
                    ' Custom labels replace the automatic ones, so old labels must be cleared
                    ' first or they would pile up on each redraw.
                    .AxisY.CustomLabels.Clear()
                    ' スケールの最小と最大を取得
                    Dbl_ViewMinimumWork = .AxisY.ScaleView.ViewMinimum
                    Dbl_ViewMaximumWork = .AxisY.ScaleView.ViewMaximum
                    ' The number format depends on a tenth of the span after AutoUnitValue. For
                    ' example, a result of 0.05 chooses N2 and 0.5 chooses N1.
                    Dbl_UnitTemporary = Math.Abs(AutoUnitValue(Dbl_ViewMaximumWork) - AutoUnitValue(Dbl_ViewMinimumWork)) / 10
                    ' データフォーマット設定
                    If Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_LINE_NOUNIT.ToString _
                        Or Prv_GraphType = Mod_MCALKEWC.GraphType.GRAS_LINE_PF.ToString Then
                        ' Unitless and power-factor graphs always use four decimals, whatever the
                        ' span.
                        Str_Format = "0.0000"
                    ElseIf Dbl_UnitTemporary = 0 Then
                        ' A zero unit span falls back to one decimal instead of reaching the N5
                        ' branch.
                        Str_Format = "N1"
                    ElseIf Dbl_UnitTemporary > 1 Then
                        Str_Format = "N0"
                    ElseIf Dbl_UnitTemporary > 0.1 Then
                        Str_Format = "N1"
                    ElseIf Dbl_UnitTemporary > 0.01 Then
                        Str_Format = "N2"
                    ElseIf Dbl_UnitTemporary > 0.001 Then
                        Str_Format = "N3"
                    ElseIf Dbl_UnitTemporary > 0.0001 Then
                        Str_Format = "N4"
                    Else
                        Str_Format = "N5"
                    End If
                    ' 0-5目盛分、スケール値を登録する
                    Dbl_YAxis = Dbl_ViewMinimumWork
                    ' The loop runs from 0 to CONST_AXIS_Y_INTERVAL_NUM, which is six passes, so
                    ' both ends of the view get a label.
                    For Int_Index = 0 To CONST_AXIS_Y_INTERVAL_NUM
                        ' Each label's text is the value in the chosen format followed by a space
                        ' and Prv_Unit.
                        .AxisY.CustomLabels.Add(Dbl_YAxis - Dbl_ViewSplitWork, Dbl_YAxis + Dbl_ViewSplitWork, AutoUnitFormat(Dbl_YAxis, Str_Format) & " " & Prv_Unit)
                        Dbl_YAxis = Dbl_YAxis + Dbl_Increment
                        ' ラベルの最大値設定
                        If Dbl_YAxis > Dbl_ViewMaximumWork Then
                            ' Repeated addition can overshoot the view maximum slightly, so the
                            ' running value is held at the maximum.
                            Dbl_YAxis = Dbl_ViewMaximumWork
                        End If
                    Next
                End If
            End If
        End With
    End Sub
#End Region

#Region "高さ設定処理(SetHeight)"
    ''' <summary>
    ''' 高さ設定処理
    ''' </summary>
    ''' <param name="Arg_Height">設定する高さ</param>
    ''' <param name="Arg_MemoryHeight">高さを記憶するかどうか</param>
    ''' <remarks></remarks>
    Public Sub SetHeight(ByVal Arg_Height As Integer, ByVal Arg_MemoryHeight As Boolean)
        ' Only a remembered height is restored by ResetHeight, and temporary heights such as a
        ' maximize layout leave it unchanged.
        If Arg_MemoryHeight Then
            GraphCellHeight = Arg_Height
        End If
        ' Changing the height runs the Resize handler, which ends a minimized state unless the new
        ' height equals MinimumSize.Height.
        Me.Height = Arg_Height
    End Sub
#End Region

#Region "高さ復元処理(ResetHeight)"
    ''' <summary>
    ''' 記憶した高さに戻す
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ResetHeight()
        ' Returns to the height saved at Load or by the last SetHeight with Arg_MemoryHeight True.
        Me.Height = GraphCellHeight
    End Sub
#End Region

#Region "グリッドリセットボタン処理(Btn_ResetSize_Click)"
    ''' <summary>
    ''' グリッドリセットボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_ResetSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ResetSize.Click
        ' Only reports the click. The host decides how the cell sizes are reset.
        RaiseEvent ExEventResetSize(Me, e)
    End Sub
#End Region

#Region "チェックボックスマウスイベント"
    Private Sub Chk_Select_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_Select.MouseEnter
        ' Lifts the checkbox above overlapping sibling controls while hovered, so its full text
        ' can be read.
        Chk_Select.BringToFront()
    End Sub
    Private Sub Chk_Select_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_Select.MouseLeave
        ' Puts the checkbox back behind its siblings once the pointer leaves.
        Chk_Select.SendToBack()
    End Sub
#End Region

End Class
