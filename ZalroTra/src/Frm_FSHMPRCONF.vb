''' <summary>
''' 一覧印刷の設定 (高調波表示画面のデータ一覧)
''' </summary>
''' <remarks>Frm_FSEVPRCONF と同じ画面で、印刷するのは表示中の高調波の一時ファイル
''' (Frm_FSHMMAIN が TEMP フォルダに作る INH_&lt;テーブル名&gt;)。</remarks>
Public Class Frm_FSHMPRCONF
    Inherits Frm_FSEVPRCONF

    '一時ファイルのテーブル名
    Private Prv_SearchTblName As String
    '表示名 (一覧の表題)
    Private Prv_DispName As String

    ''' <summary>
    ''' The table name picks which temporary file Fnc_ListFileName points at, so it must be set
    ''' before the list is printed.
    ''' </summary>
    Public Property SearchTblName As String
        Get
            Return Prv_SearchTblName
        End Get
        Set(Value As String)
            Prv_SearchTblName = Value
        End Set
    End Property

    Public Property DispName As String
        Get
            Return Prv_DispName
        End Get
        Set(Value As String)
            Prv_DispName = Value
        End Set
    End Property

    ''' <summary>
    ''' The path is built from DataFileName's folder, then CONST_TEMP_FOLDER, then CONST_HM_TEMP
    ''' joined to the table name and the measurement extension; the file's existence is not checked.
    ''' </summary>
    Protected Overrides Function Fnc_ListFileName() As String
        Return IO.Path.GetDirectoryName(DataFileName) & IO.Path.DirectorySeparatorChar & Frm_FSHMMAIN.CONST_TEMP_FOLDER & IO.Path.DirectorySeparatorChar & _
               Frm_FSHMMAIN.CONST_HM_TEMP & Prv_SearchTblName & "." & My.Resources.ConstMeasureExt
    End Function

    ''' <summary>
    ''' The list title is DispName exactly as last set.
    ''' </summary>
    Protected Overrides Function Fnc_ListTitle() As String
        Return Prv_DispName
    End Function

End Class
