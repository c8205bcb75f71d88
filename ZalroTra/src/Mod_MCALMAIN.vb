''' <summary>
''' 高調波データ共通定義
''' </summary>
''' <remarks></remarks>
Public Module Mod_MCALMAIN

    ''' <summary>高調波データブロックのヘッダ長(日付,時刻,経過時間,CH,係数,サイズ)</summary>
    Public Const CONST_DATA_HEAD_LEN As Integer = 64

    ''' <summary>CH名を15文字にそろえるための空白</summary>
    Public Const CONST_BLANK As String = "               "

End Module

''' <summary>
''' 動作モード
''' </summary>
Public Class MCALMAIN

    ''' <summary>Normal はファイル表示 (同期・モニタでは全体表示から移動しない)</summary>
    Public Enum RunModes
        Normal = Com6315.RunMode.FILE
    End Enum

End Class
