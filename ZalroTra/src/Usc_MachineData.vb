' A user control that lists the files stored on a meter in one of two storage places and downloads
' the selected ones into a PC folder named after the meter's serial number. Setting SerialNo
' fetches the meter object from the main form and refreshes the list. Changing the place tab goes
' through ItemType, which refreshes again. Fnc_DataRefresh opens a session and a data connection,
' changes to the directory for the chosen place, reads each entry into the grid, then closes both.
' The download button hands the selected rows to a download dialog and records a local path for
' callers through DLFileName.
Option Strict On
Option Explicit On
Option Infer Off
Imports System.ComponentModel
Imports System.IO
Imports CyteVik

Public Class Usc_MachineData

#Region "メンバー"

#Region "定数"
  '通信タイムアウト設定 
  Private Const COM_TIMEOUT As Integer = 2000

  '----------------------------------------------------------- 
  '列インデックス 
  '----------------------------------------------------------- 
  Private Enum ColumnIdx As Integer
    ''' <summary>
    ''' These values serve both as grid column positions and as slots in the row array built in
    ''' Fnc_DataRefresh, so they must follow the grid's column order.
    ''' </summary>
    CHECK = 0
    DATA_NAME = 1
    SIZE = 2
    UPDATE = 3
  End Enum
#End Region

#Region "変数"
  '開始フォルダ設定 
  Private SelectItemTypeDir() As String = {"/MEM", "/SD"}

  ''' <summary>
  ''' Also used as the subfolder name under the PC data path when downloading.
  ''' </summary>
  Private Str_SerialNo As String = ""

  ''' <summary>
  ''' Indexes SelectItemTypeDir, so INSIDE (0) selects "/MEM" and OUTSIDE (1) selects "/SD".
  ''' </summary>
  Private Enm_ItemType As SelectItemType

  'ダウンロードしたファイル名
  Private Str_DLFileName As String = ""

  '----------------------------------------------------------- 
  'メーターアクセス  
  '----------------------------------------------------------- 
  Private Obj_Meter As Cls_CSALSRPT = Nothing   'メーター 

#End Region


#Region "アクセッサ"

  '----------------------------------------------------------- 
  '機器管理番号設定 
  '----------------------------------------------------------- 
  WriteOnly Property SerialNo() As String
    Set(ByVal value As String)
      Str_SerialNo = value
      'アクセスする機器情報セット 
      Obj_Meter = Frm_FSDMMAIN.Meter(Str_SerialNo)
      Fnc_DataRefresh()
    End Set
  End Property


  Private WriteOnly Property ItemType() As SelectItemType
    Set(ByVal value As SelectItemType)
      Enm_ItemType = value
      ' Skips the refresh while no meter is assigned, for example when Initialize sets the tab
      ' before SerialNo has been set.
      If Obj_Meter Is Nothing Then
      Else
        Frm_FSDMMAIN.Enabled = False
        Fnc_DataRefresh()
        Frm_FSDMMAIN.Enabled = True
      End If
    End Set
  End Property

  ''' <summary>
  ''' Stays empty until a download dialog has been shown, then holds the path built from the last
  ''' selected file name.
  ''' </summary>
  ReadOnly Property DLFileName() As String
    Get
      Return Str_DLFileName
    End Get
  End Property

#End Region

#End Region

#Region "イベントハンドラ"

  Public Sub Initialize()
    ' The field is set before the tab index, so it holds OUTSIDE even when the index is unchanged
    ' and no SelectedIndexChanged event fires.
    Enm_ItemType = SelectItemType.OUTSIDE
    Tsc_DataPlace.SelectedIndex = CInt(Enm_ItemType)
  End Sub

  '----------------------------------------------------------- 
  'フォームロード処理 
  '----------------------------------------------------------- 
  Private Sub Usc_MachineData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Grp_MachineDataMain.Dock = DockStyle.Fill
  End Sub


  '----------------------------------------------------------- 
  '[リフレッシュ]ボタン押下処理 
  '----------------------------------------------------------- 
  Private Sub Tsb_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_Refresh.Click
    Frm_FSDMMAIN.Enabled = False
    Fnc_DataRefresh()
    Frm_FSDMMAIN.Enabled = True
  End Sub


  '----------------------------------------------------------- 
  '[すべてチェック]ボタン押下処理 
  '----------------------------------------------------------- 
  Private Sub Tsb_CheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_CheckAll.Click
    ' Passes the CHECK column position, 0, so only the checkbox column is changed.
    Dgr_MachineDataList.SetAllCheck(CInt(ColumnIdx.CHECK), True)
  End Sub


  '----------------------------------------------------------- 
  '[すべてチェック解除]ボタン押下処理 
  '----------------------------------------------------------- 
  Private Sub Tsb_UncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_UncheckAll.Click
    Dgr_MachineDataList.SetAllCheck(CInt(ColumnIdx.CHECK), False)
  End Sub


  '----------------------------------------------------------- 
  '[選択ファイルのダウンロード]ボタン押下処理 
  '----------------------------------------------------------- 
  Private Sub Tsb_DownLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_DownLoad.Click
    ' The outer Finally re-enables the main form on every exit, including the early Exit Sub after
    ' a failed dialog status and any caught exception.
    Try
      Dim I As Integer

      Dim DownloadFileList() As String

      Dim Msg As Frm_FCDFDLDT
      Dim FileName As String
      Dim Drv() As String
      Dim ErrMsg As String
      Try
        ReDim DownloadFileList(-1)
        FileName = ""

        ReDim Drv(-1)
        ErrMsg = String.Empty

        Frm_FSDMMAIN.Enabled = False

        '選択されているファイル名称を取得する 
        For I = 0 To Dgr_MachineDataList.RowCount - 1
          If Dgr_MachineDataList.Rows(I).Selected = True Then
            ' Grows the array by one for each selected row: from length 0 it is redimensioned to
            ' upper bound 0, giving one slot at index 0 for the name. Row selection, not the check
            ' column, decides what is downloaded.
            ReDim Preserve DownloadFileList(DownloadFileList.Length)
            ' FileName keeps only the last selected row's name, which is what DLFileName is later
            ' built from.
            FileName = CStr(Dgr_MachineDataList.Item(CInt(ColumnIdx.DATA_NAME), I).Value)
            DownloadFileList(DownloadFileList.Length - 1) = FileName
          End If
        Next I
        Obj_Meter.SetDefault()

        'ダウンロードする 
        Msg = New Frm_FCDFDLDT(My.Resources.AppName, Obj_Meter, SelectItemTypeDir(CInt(Enm_ItemType)), Com6315.Env.Path.PcData & Path.DirectorySeparatorChar & Str_SerialNo, DownloadFileList)
        If Msg.Sts <> Frm_FCDFDLDT.NewSts.OK Then
          Exit Sub
        End If

        ' Meter settings are reset and then given a retry time and fixed size just before the
        ' dialog runs the transfer.
        Obj_Meter.SetDefault()
        Obj_Meter.LoopRetryTime = 3000
        Obj_Meter.SetFixSize(17408)
        Msg.ShowDialog()
        ' With rows "a" and "b" selected in grid order, this becomes PcData\serial\b, so only the
        ' last file is reported.
        Str_DLFileName = Com6315.Env.Path.PcData & Path.DirectorySeparatorChar & Str_SerialNo & Path.DirectorySeparatorChar & FileName
        Frm_FSDMMAIN.RefreshPcMeasureData()
      Catch ex As Exception
        MessageBox.Show(ex.Message, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

      End Try

    Finally
      Frm_FSDMMAIN.Enabled = True
    End Try

  End Sub

#End Region

#Region "メソッド"

  '----------------------------------------------------------- 
  '   機 能 : 指定されたデータプレースにある測定データファイルの一覧を取得し 
  '           DataGridViewに一覧表示する 
  '----------------------------------------------------------- 
  Private Sub Fnc_DataRefresh()
    ' Four enum members minus one gives 3, the upper bound, so Row_Vule gets four slots, one per
    ' column.
    Dim ROW_VALUE_CNT As Integer = System.Enum.GetValues(GetType(ColumnIdx)).Length - 1 '表示列数 
    Dim Row_Vule() As String    '一覧表示用配列 
    Dim ST_DATETIME As DateTime
    Dim FileType As Cls_CCALSRPT.IF_GetFileList_Type
    Dim J As Integer
    Dim FileSize As Integer
    Dim FileName As String
    Dim Flg_Err As Boolean
    Dim FileCnt As Integer
    Dim sortedColumn As DataGridViewColumn
    Dim sortDirection As ListSortDirection
    Dim FileDataExists As Boolean

    ' Each command is checked with IsIF_CMD_NormalEnd. The first failure sets Flg_Err and skips
    ' the later steps, but the grid, the buttons and both closing commands are still handled.
    Try

      ReDim Row_Vule(ROW_VALUE_CNT)

      FileName = ""
      Flg_Err = False
      ' Clearing first means a failed refresh leaves an empty grid, and the three buttons are then
      ' disabled.
      Dgr_MachineDataList.Rows.Clear()

      Obj_Meter.SetDefault()

      '通信開始 
      Obj_Meter.Timeout = COM_TIMEOUT
      Obj_Meter.IF_CMD_CommunicateStart()

      If Obj_Meter.IsIF_CMD_NormalEnd = False Then
        Flg_Err = True
      Else
        'データ通信開始 
        Obj_Meter.IF_CMD_DataConnectStart()

        If Obj_Meter.IsIF_CMD_NormalEnd = False Then
          Flg_Err = True
        Else
          Obj_Meter.IF_CMD_ChangeWorkingDir(SelectItemTypeDir(CInt(Enm_ItemType)), Nothing)
          If Obj_Meter.IsIF_CMD_NormalEnd = False Then
            Flg_Err = True
          Else
            'ファイル数取得 
            Obj_Meter.IF_CMD_GetFileCount(FileCnt)
            If Obj_Meter.IsIF_CMD_NormalEnd = False Then
              Flg_Err = True
            Else
              Frm_FSDMMAIN.Sts_Prg.Minimum = 0
              ' The bar is advanced only for file entries. With 5 entries where the last is not a
              ' file, it stops at 4 before the reset at the end.
              Frm_FSDMMAIN.Sts_Prg.Maximum = FileCnt

              For J = 0 To FileCnt - 1

                'ファイルリスト取得 
                Obj_Meter.IF_CMD_GetFileList(J, FileType, FileSize, ST_DATETIME, FileName)
                If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                  Flg_Err = True
                  Exit For
                End If

                If FileType = Cls_CCALSRPT.IF_GetFileList_Type.TYPE_FILE Then
                  'ファイルを表示する 
                  Row_Vule(CInt(ColumnIdx.CHECK)) = False.ToString
                  Row_Vule(CInt(ColumnIdx.DATA_NAME)) = FileName
                  Row_Vule(CInt(ColumnIdx.SIZE)) = FileSize.ToString
                  Row_Vule(CInt(ColumnIdx.UPDATE)) = ST_DATETIME.ToString
                  Dgr_MachineDataList.Rows.Add(Row_Vule)
                  Frm_FSDMMAIN.Sts_Prg.Value = J + 1
                End If

              Next J
            End If
          End If
        End If
      End If

      Dgr_MachineDataList.AutoResizeColumns()
      If Dgr_MachineDataList.Rows.Count > 0 Then
        FileDataExists = True
        ' A sort column and direction the user already chose are reused; otherwise the list
        ' defaults to DataName ascending.
        sortedColumn = Dgr_MachineDataList.SortedColumn
        If sortedColumn Is Nothing Then
          '並び順が存在しない場合のデフォルト設定 
          sortedColumn = Dgr_MachineDataList.Columns.Item("DataName")
          sortDirection = ListSortDirection.Ascending
        Else
          '並び順がある場合 
          If (Dgr_MachineDataList.SortOrder = SortOrder.Descending) Then
            sortDirection = ListSortDirection.Descending
          Else
            sortDirection = ListSortDirection.Ascending
          End If
        End If
        '並び順適用 
        Dgr_MachineDataList.Sort(sortedColumn, sortDirection)

        ' After sorting, the top row becomes current and selected, so a download without any user
        ' selection takes the first listed file.
        Dgr_MachineDataList.CurrentCell = Dgr_MachineDataList.Item("DataName", 0)

        ' 行選択
        Dgr_MachineDataList.CurrentRow.Selected = True

      Else
        FileDataExists = False
      End If

      'ボタンの有効有無設定 
      Tsb_CheckAll.Enabled = FileDataExists
      Tsb_UncheckAll.Enabled = FileDataExists
      Tsb_DownLoad.Enabled = FileDataExists

      'データ通信終了 
      Obj_Meter.IF_CMD_DataConnectEnd()

      '通信終了 
      Obj_Meter.IF_CMD_CommunicateEnd()

      ' The error message appears only after the connection has been closed.
      If Flg_Err = True Then
        MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Try
      End If
    Catch ex As Exception
      ' Closing is attempted after an exception, and errors from it are ignored so the message
      ' still appears.
      Try
        'データ通信終了 
        Obj_Meter.IF_CMD_DataConnectEnd()
        '通信終了 
        Obj_Meter.IF_CMD_CommunicateEnd()
      Catch
      End Try
      MessageBox.Show(My.Resources.IfCmdError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Try
    ' Reached on both the success and the failure paths.
    Frm_FSDMMAIN.Sts_Prg.Value = 0
  End Sub


#End Region

  ''' <summary>
  ''' Values match the tab indexes of Tsc_DataPlace and the positions in SelectItemTypeDir.
  ''' </summary>
  Private Enum SelectItemType As Integer
    INSIDE = 0
    OUTSIDE = 1
  End Enum

  Private Sub Tsc_DataPlace_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsc_DataPlace.SelectedIndexChanged
    ' The tab index is cast directly, so tab order must match the enum values.
    ItemType = CType(Tsc_DataPlace.SelectedIndex, SelectItemType)
  End Sub
End Class
