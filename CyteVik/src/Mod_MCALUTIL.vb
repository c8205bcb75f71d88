Public Module Mod_MCALUTIL

    ' create StringBuilder buffer
    Dim sb_ As New System.Text.StringBuilder(4096)


    ''' <summary>
    ''' ローカライズ01
    ''' </summary>
    ''' <param name="Arg_Text">文字列</param>
    ''' <returns>文字列</returns>
    Public Function Utl_LocalizeDecSepa(Arg_Text As String) As String
        ' Every "." is replaced, so "1.5" becomes "1,5" where the culture uses a comma.
        Return Arg_Text.Replace(".", My.Application.Culture.NumberFormat.NumberDecimalSeparator)
    End Function


    '\brief convert localized separator(',' in some country) to number separator('.')
    Public Function Utl_UnlocalizeDecSepa(Arg_Text As String) As String
        Return Arg_Text.Replace(My.Application.Culture.NumberFormat.NumberDecimalSeparator, ".")
    End Function


    '/@brief Convert string to double (convert decimal separator)
    '/@param Arg_Text: string 
    '/@return True if the conversion succeeded (value in Arg_Result)
    '/
    Public Function Utl_TryParseDouble(Arg_Text As String, ByRef Arg_Result As Double) As Boolean
        ' The separator is localized first because TryParse reads the text with the current
        ' culture.
        Utl_TryParseDouble = Double.TryParse(Utl_LocalizeDecSepa(Arg_Text), Arg_Result)
    End Function


    '/
    '/ Sleep function with DoEvents
    '/@param ms:Sleep time [millisecond]
    '/
    Public Sub Utl_SleepDoEvents(ms As Long)
        Dim i As Long
        ' Sleeps in 100 ms slices, so 250 gives three slices, 300 ms in all. Zero or less does not
        ' sleep.
        For i = 0 To ms - 1 Step +100
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()
        Next
    End Sub

    ' HEX 表記
    '<- dat データ
    Friend Sub Utl_Log(msg As String, dat As Byte())
    End Sub

    '<- msg 文字列メッセージ
    Friend Sub Utl_Log(msg As String)
    End Sub

End Module
