Option Explicit On
Imports System.IO
Imports CyteVik

''' <summary>
''' The list of the measurement data sets on the PC (the ALLDATA branch of the navigator). The main
''' form sets FilterValue and then NSIType; the list shows the data sets of the main form's current
''' mode that match, the header of the selected one, and opens it in its viewer.
''' </summary>
Public Class Usc_LocalData

#Region "メンバー"

#Region "定数"
  '-----------------------------------------------------------
  '列インデックス
  '-----------------------------------------------------------
  Private Enum ColumnIdx As Integer
    ''' <summary>
    ''' Fnc_Refresh sizes its row array from the number of members here (10) and fills cells by
    ''' position, so each member must match a grid column at the same place.
    ''' </summary>
    FOLDER = 0
    SERIAL = 1
    ID = 2
    WIRING = 3
    START = 4
    [STOP] = 5
    INTERVAL = 6
    SIZE = 7
    UPDATE = 8
    ''' <summary>
    ''' This column holds the row's position in Ary_Data as text. Because filtering skips entries,
    ''' the third row may hold 5, and Fnc_DataIndex reads the value back with CInt.
    ''' </summary>
    INDEX = 9
  End Enum

  '''ナビゲータで選択された項目の種類
  Public Enum NaviSelectItemType As Integer
    ''' <summary>
    ''' For ALL, the key that is compared is the empty string, so data sets are listed only while
    ''' FilterValue is empty.
    ''' </summary>
    ALL = 0
    SERIAL = 1
    ID = 2
    ''' <summary>
    ''' Only the first wiring entry is matched, while the column shows all entries. For example,
    ''' {"A","B"} is shown as "A+B" but matches the filter "A".
    ''' </summary>
    WIRING = 3
  End Enum
#End Region

#Region "変数"
  Private Str_FilterValue As String = ""
  Private Enm_NSIType As NaviSelectItemType = NaviSelectItemType.ALL
  '一覧に表示しているデータ(行のINDEX列がこの配列の位置)
  Private Ary_Data() As Frm_FSDMMAIN.Struct_MeasureData = {}
#End Region

#Region "イベント"
  '''計測器からのダウンロード要求
  Public Event OnReqDownload(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#End Region

#Region "アクセッサ"
  '''絞込み値(シリアル番号 / ID / 結線)。空文字は全て
  Public Property FilterValue() As String
    Get
      Return Str_FilterValue
    End Get
    Set(ByVal value As String)
      Str_FilterValue = value
    End Set
  End Property

  ''' <summary>
  ''' Setting the type refreshes the list, so FilterValue has to be set first.
  ''' </summary>
  Public Property NSIType() As NaviSelectItemType
    Get
      Return Enm_NSIType
    End Get
    Set(ByVal value As NaviSelectItemType)
      ' The new type is stored before Fnc_Refresh reads it. The header is then cleared because the
      ' rebuilt list has no selected row.
      Enm_NSIType = value
      Me.Fnc_Refresh()
      Me.Fnc_DspHeadData(-1)
    End Set
  End Property

  '''親の主画面
  Private ReadOnly Property Prv_Main() As Frm_FSDMMAIN
    Get
      ' When the control is not hosted in an Frm_FSDMMAIN, the form's default instance supplies
      ' the data instead.
      Dim Frm As Frm_FSDMMAIN = TryCast(Me.ParentForm, Frm_FSDMMAIN)
      If Frm Is Nothing Then
        Frm = Frm_FSDMMAIN
      End If
      Return Frm
    End Get
  End Property
#End Region

#Region "メソッド"

  '''初期化
  Public Sub Initialize()
    ' Boolean.Parse accepts only "True" or "False" (case-insensitive) and throws on anything else,
    ' so the resource must hold one of those.
    Me.Tsb_OpenEN.Visible = Boolean.Parse(My.Resources.IsValidEN)
    Me.Fnc_Refresh()
    Me.Fnc_DspHeadData(-1)
  End Sub

  ''' <summary>
  ''' 一覧の再作成：主画面の現在のモードのデータから、NSIType と FilterValue に合うものを表示する
  ''' </summary>
  Public Sub Fnc_Refresh()
    ' The upper bound is the member count minus one, which gives one slot per column. The array is
    ' reused for every row, and all slots are overwritten each pass.
    Dim Row_Value(System.Enum.GetValues(GetType(ColumnIdx)).Length - 1) As String
    Dim Str_Key As String

    Dgr_LocalDataList.Rows.Clear()
    ' The array is fetched again on each refresh. Nothing is replaced with an empty array, so the
    ' loop and the later index lookups still work.
    Ary_Data = Prv_Main.MeasureDataFolder
    If Ary_Data Is Nothing Then
      Ary_Data = New Frm_FSDMMAIN.Struct_MeasureData() {}
    End If

    For i As Integer = 0 To Ary_Data.Length - 1
      With Ary_Data(i).HeadInfo
        Select Case Enm_NSIType
          Case NaviSelectItemType.SERIAL
            Str_Key = .SERIAL_NUMBER
          Case NaviSelectItemType.ID
            Str_Key = .ID_NUMBER
          Case NaviSelectItemType.WIRING
            Str_Key = If(.WIRING Is Nothing, "", .WIRING(0))
          Case Else
            Str_Key = ""
        End Select
        If Str_FilterValue <> "" AndAlso Str_Key <> Str_FilterValue Then
          Continue For
        End If

        Row_Value(ColumnIdx.FOLDER) = Path.GetFileName(Ary_Data(i).FolderName)
        Row_Value(ColumnIdx.SERIAL) = .SERIAL_NUMBER
        Row_Value(ColumnIdx.ID) = .ID_NUMBER
        Row_Value(ColumnIdx.WIRING) = If(.WIRING Is Nothing, "", String.Join("+", .WIRING))
        Row_Value(ColumnIdx.START) = .START_TIME
        Row_Value(ColumnIdx.STOP) = .STOP_TIME
        Row_Value(ColumnIdx.INTERVAL) = .INTERVAL
      End With
      ' "#,0" adds group separators for the current culture; for example, 1234567 becomes
      ' "1,234,567" under en-US.
      Row_Value(ColumnIdx.SIZE) = Ary_Data(i).Size.ToString("#,0")
      Row_Value(ColumnIdx.UPDATE) = Ary_Data(i).UpdateTime.ToString
      Row_Value(ColumnIdx.INDEX) = i.ToString
      Dgr_LocalDataList.Rows.Add(Row_Value)
    Next

    ' The list is left with no selected row, so Fnc_SelectedData returns an empty entry until the
    ' user picks one.
    Dgr_LocalDataList.ClearSelection()
  End Sub

  ''' <summary>
  ''' ヘッダー表示：一覧の Arg_RowIndex 行のデータのヘッダーを表示する。範囲外(-1 など)は表示を消す
  ''' </summary>
  Public Sub Fnc_DspHeadData(ByVal Arg_RowIndex As Integer)
    Dim Int_Index As Integer = Me.Fnc_DataIndex(Arg_RowIndex)

    If Int_Index < 0 Then
      Txt_HeadData.Text = ""
      Lbl_DataName.Text = ""
    Else
      Lbl_DataName.Text = Ary_Data(Int_Index).FolderName
      Txt_HeadData.Text = Ary_Data(Int_Index).HeadInfo.HEAD_INFO_SOURCE
    End If
  End Sub

  ''' <summary>
  ''' 指定フォルダのデータを選択する。Arg_Open が True なら続けて開く
  ''' </summary>
  Public Sub SetSelection(ByVal Arg_FolderName As String, ByVal Arg_Open As Boolean)
    If String.IsNullOrEmpty(Arg_FolderName) Then
      Exit Sub
    End If

    For Each Row As DataGridViewRow In Dgr_LocalDataList.Rows
      ' The match ignores case and drops one trailing separator from the argument, so "C:\d\X\"
      ' matches "c:\d\x". Only the first matching row is selected.
      If String.Compare(Ary_Data(Me.Fnc_DataIndex(Row.Index)).FolderName, Arg_FolderName.TrimEnd(Path.DirectorySeparatorChar), True) = 0 Then
        Dgr_LocalDataList.CurrentCell = Row.Cells(ColumnIdx.FOLDER)
        Row.Selected = True
        Me.Fnc_DspHeadData(Row.Index)
        If Arg_Open Then
          ' Opening always uses kind 0, the power viewer.
          Me.Fnc_OpenData(0)
        End If
        Exit For
      End If
    Next
  End Sub

  '''一覧の行から Ary_Data の位置を得る(無ければ -1)
  Private Function Fnc_DataIndex(ByVal Arg_RowIndex As Integer) As Integer
    ' The range check also covers an index kept from before a refresh that shortened the list.
    If Arg_RowIndex < 0 OrElse Dgr_LocalDataList.Rows.Count <= Arg_RowIndex Then
      Return -1
    End If
    Return CInt(Dgr_LocalDataList.Rows(Arg_RowIndex).Cells(ColumnIdx.INDEX).Value)
  End Function

  '''選択されているデータ(無ければ FolderName が Nothing)
  Private Function Fnc_SelectedData() As Frm_FSDMMAIN.Struct_MeasureData
    Dim Int_Index As Integer = -1

    ' CurrentRow can still exist after ClearSelection, so it counts only when it is also selected.
    If Dgr_LocalDataList.CurrentRow IsNot Nothing AndAlso Dgr_LocalDataList.CurrentRow.Selected Then
      Int_Index = Me.Fnc_DataIndex(Dgr_LocalDataList.CurrentRow.Index)
    End If
    If Int_Index < 0 Then
      ' A new structure has FolderName set to Nothing, which Fnc_OpenData treats as no selection.
      Return New Frm_FSDMMAIN.Struct_MeasureData
    End If
    Return Ary_Data(Int_Index)
  End Function

  '''データファイルのパス(ヘッダーの名前が空なら空文字)
  Private Function Fnc_DataPath(ByVal Arg_Data As Frm_FSDMMAIN.Struct_MeasureData, ByVal Arg_Names() As String) As String
    ' Only the first name in the header list is used. An empty result makes File.Exists return
    ' False, so the caller shows the not-found message.
    If Arg_Names Is Nothing OrElse String.IsNullOrEmpty(Arg_Names(0)) Then
      Return ""
    End If
    Return Arg_Data.FolderName & Path.DirectorySeparatorChar & Arg_Names(0)
  End Function

  ''' <summary>
  ''' 選択されているデータをビューアで開く
  ''' Arg_Kind: 0 電力(Mdi_FSVWMAIN), 1 イベント(Mdi_FSEVMAIN), 2 高調波(Mdi_FSHMMAIN), 3 EN50160(Frm_FSENMAIN)
  ''' </summary>
  Private Sub Fnc_OpenData(ByVal Arg_Kind As Integer)
    Dim D_Data As Frm_FSDMMAIN.Struct_MeasureData = Me.Fnc_SelectedData()
    Dim Str_File As String

    If String.IsNullOrEmpty(D_Data.FolderName) Then
      MessageBox.Show(My.Resources.RowSelectMsg, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Exit Sub
    End If

    Select Case Arg_Kind
      Case 1
        Str_File = Me.Fnc_DataPath(D_Data, D_Data.HeadInfo.EVT_DATA)
      Case 2
        Str_File = Me.Fnc_DataPath(D_Data, D_Data.HeadInfo.INH_DATA)
      Case 3
        ' For EN50160, the file that is checked is the data set's own FileName rather than a path
        ' built from header names.
        Str_File = D_Data.FileName
      Case Else
        Str_File = Me.Fnc_DataPath(D_Data, D_Data.HeadInfo.INP_DATA)
    End Select
    ' This check runs before any viewer is created, so a missing file leaves no window open.
    If Not File.Exists(Str_File) Then
      MessageBox.Show(My.Resources.FileNotExistError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Exit Sub
    End If

    Select Case Arg_Kind
      Case 1
        'イベント
        Dim Frm_Event As New Mdi_FSEVMAIN
        Frm_Event.RunMode = 0
        Frm_Event.DataFolderName = D_Data.FolderName
        ' The event viewer is given the power data file as well as the event file.
        Frm_Event.DataFileName = Me.Fnc_DataPath(D_Data, D_Data.HeadInfo.INP_DATA)
        Frm_Event.EventDataFile = Str_File
        Frm_Event.Show()
      Case 2
        '高調波
        Dim Frm_Harmonic As New Mdi_FSHMMAIN
        Frm_Harmonic.RunMode = 0
        Frm_Harmonic.DataFolderName = D_Data.FolderName
        Frm_Harmonic.DataFileName = Str_File
        Frm_Harmonic.Wiring = D_Data.HeadInfo.WIRING(0)
        Frm_Harmonic.Show()
      Case 3
        'EN50160
        If Not Directory.Exists(D_Data.FolderName & Path.DirectorySeparatorChar & "en") Then
          '評価結果が無い: レポートパラメータを設定して AMP2en.exe で評価する
          Dim Dlg As New Frm_FSDLREPR
          Dlg.MeasureData = D_Data
          If Dlg.ShowDialog = DialogResult.Cancel Then Exit Sub
          ' The argument is quoted so that a folder path containing spaces reaches AMP2en.exe as
          ' one argument pointing at the parameter file in the data folder.
          Dim psi As New ProcessStartInfo(My.Application.Info.DirectoryPath & Path.DirectorySeparatorChar & "AMP2en.exe", """" & D_Data.FolderName & Path.DirectorySeparatorChar & STR_RPT_PRM_FNAM & """")
          psi.CreateNoWindow = True
          psi.UseShellExecute = False
          Frm_FSENPROG.OpenProgress(Me.ParentForm, Process.Start(psi))
        End If
        ' This point is reached either when an "en" folder already exists or after the dialog was
        ' accepted and the evaluation was started.
        Dim Frm_EN As New Frm_FSENMAIN
        Frm_EN.MeasureData = D_Data
        Frm_EN.Str_ENPath = D_Data.FolderName & Path.DirectorySeparatorChar & "en"
        Frm_EN.Show()
      Case Else
        '電力
        Dim Frm_Power As New Mdi_FSVWMAIN
        Frm_Power.RunMode = 0
        Frm_Power.DataFolderName = D_Data.FolderName
        Frm_Power.DataFileName = Str_File
        Frm_Power.IniFileName = D_Data.FileName
        '2件選択時は、もう一方を連携(アグリ)データとして開く
        If Dgr_LocalDataList.SelectedRows.Count = 2 Then
          ' The partner is the selected row that is not the current row. If SelectedRows(0) is the
          ' current row, index 1 is used; otherwise index 0 is used.
          Dim D_Part As Frm_FSDMMAIN.Struct_MeasureData = Ary_Data(Me.Fnc_DataIndex(Dgr_LocalDataList.SelectedRows(If(Dgr_LocalDataList.SelectedRows(0) Is Dgr_LocalDataList.CurrentRow, 1, 0)).Index))
          ' If Set_Partner returns False, the power viewer that was already created is never
          ' shown.
          If Not Prv_Main.Set_Partner(D_Data.FolderName, D_Part.FolderName) Then Exit Sub
          Frm_Power.DataFolderNamePart = D_Part.FolderName
          Frm_Power.DataFileNamePart = Me.Fnc_DataPath(D_Part, D_Part.HeadInfo.INP_DATA)
          Frm_Power.IniFileNamePart = D_Part.FileName
        End If
        Frm_Power.Show()
    End Select
  End Sub

#End Region

#Region "イベントハンドラ"

  Private Sub Dgr_LocalDataList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dgr_LocalDataList.SelectionChanged
    If Dgr_LocalDataList.SelectedRows.Count = 0 Then
      Me.Fnc_DspHeadData(-1)
    Else
      ' SelectedRows(0) is the first row in the selected collection, which may differ from the
      ' current row.
      Me.Fnc_DspHeadData(Dgr_LocalDataList.SelectedRows(0).Index)
    End If
  End Sub

  Private Sub Dgr_LocalDataList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgr_LocalDataList.CellDoubleClick
    ' Double-clicking a column header gives RowIndex -1, which is ignored here.
    If 0 <= e.RowIndex Then
      Me.Fnc_OpenData(0)
    End If
  End Sub

  Private Sub Tsb_OpenPower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_OpenPower.Click
    Me.Fnc_OpenData(0)
  End Sub

  Private Sub Tsb_OpenEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_OpenEvent.Click
    Me.Fnc_OpenData(1)
  End Sub

  Private Sub Tsb_OpenHarmonic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_OpenHarmonic.Click
    Me.Fnc_OpenData(2)
  End Sub

  Private Sub Tsb_OpenEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_OpenEN.Click
    Me.Fnc_OpenData(3)
  End Sub

  Private Sub Tsb_DownLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DownLoad.Click
    ' This control only raises the event; the download itself is done by the subscriber.
    RaiseEvent OnReqDownload(Me, e)
  End Sub

#End Region

End Class
