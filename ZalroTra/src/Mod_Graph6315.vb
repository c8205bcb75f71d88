''' <summary>
''' グラフ共通定義
''' </summary>
''' <remarks></remarks>
Public Module Mod_Graph6315

    ''' <summary>
    ''' イベントグラフの動作モード (Usc_EventGraph.RunMode)。作業用グラフはファイル表示、
    ''' メニュー用グラフはフルスケール表示 (Frm_FSFSEVMAIN が 3 を設定する)
    ''' </summary>
    Public Enum RunModeCategory
        CATE_WORKGRAPH = Com6315.RunMode.FILE
        CATE_MENUGRAPH = Com6315.RunMode.FULLSCALE
    End Enum

End Module
