' Keeps an INI-style text file in memory as a flat array of section, key and value entries with a
' separate count, and writes it back out. LoadFromFile replaces the whole array from a file,
' SaveToFile rebuilds the text with a header for each run of same-section entries, and the get,
' set and delete methods work on the array in between. GetValue and SetValue add missing keys
' through AddNew, which puts each new entry after the last one of its section so that sections
' stay contiguous for saving and for Del_Function.
Option Strict On
''' <summary>
''' INIファイル入出力
''' </summary>
''' <remarks></remarks>
Public Class Cls_CSALINIC

    ''' <summary>
    ''' 構造体
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure Struct_IniItem

        Public Section As String

        Public Key As String

        Public Value As String

    End Structure

    ''' <summary>
    '''  EditGraphGridの設定値一覧
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum EditGraphGridValue

        GRAPH_NAME
        GRAPH_ALIAS
        GRAPH_COLOR1
        GRAPH_COLOR2
        GRAPH_COLOR_SUM

        COUNT

    End Enum

    Private Const IDX_KEY As Integer = 0
    Private Const IDX_VAL As Integer = 1

    ''' <summary>
    ''' Entries in file order; each method here resizes it so its length equals Prv_CntData
    ''' afterwards, and every loop runs from 0 to Prv_CntData minus 1.
    ''' </summary>
    Public Prv_IniData() As Struct_IniItem
    Public Prv_CntData As Integer

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Protected Sub New()
        ReDim Prv_IniData(-1)
        Prv_IniData = New Struct_IniItem() {}
        Prv_CntData = 0
    End Sub

    ''' <summary>
    ''' プリセットファイルのロード
    ''' </summary>
    Protected Sub LoadFromFile(ByVal Arg_FileName As String, ByVal Arg_Encoding As System.Text.Encoding)

        Dim StrVal(1) As String     'key,val

        '時間計測
        Dim Dbg_Stopwatch As New System.Diagnostics.Stopwatch()
        Dbg_Stopwatch.Start()

        '全件削除
        ReDim Prv_IniData(-1)
        ' Loading replaces rather than merges, so entries set earlier are lost even if the file
        ' then fails to open.
        Prv_CntData = 0

        ' Stays empty until the first header, so key lines above it are stored under the empty
        ' section name.
        Dim w_Section As String = ""

        Try
            Dim tmp_IniInfo As String = My.Computer.FileSystem.ReadAllText(Arg_FileName, Arg_Encoding)
            Using r As New System.IO.StreamReader(Arg_FileName, Arg_Encoding)

                Do While r.EndOfStream = False

                    '１行読込
                    Dim w_1line As String = Trim(r.ReadLine)

                    If w_1line = "" Then
                        Continue Do
                    End If

                    '区切り文字位置を検索
                    Dim pos As Integer = w_1line.IndexOf("="c)


                    ' Any non-blank line without "=" is taken as a header and its first and last
                    ' characters are dropped, e.g. "[Power]" gives "Power"; a one-character line
                    ' gives Mid a length of -1, which raises an exception and ends the load.
                    If pos < 0 Then
                        'Section
                        w_Section = Mid(w_1line, 2, w_1line.Length - 2)
                    Else
                        '配列追加
                        ReDim Preserve Prv_IniData(Prv_CntData)

                        '区切り文字前後で読込
                        Prv_IniData(Prv_CntData).Section = w_Section
                        ' pos is zero-based and Mid is one-based, so for "A=1" pos is 1, the key
                        ' is "A" and the value starts at character 3, giving "1"; "A=" gives an
                        ' empty value, and spaces around "=" stay in key and value.
                        Prv_IniData(Prv_CntData).Key = Mid(w_1line, 1, pos)
                        Prv_IniData(Prv_CntData).Value = Mid(w_1line, pos + 2)

                        ' For these three keys of EditGraphGridPower the fifth comma field is
                        ' replaced on load, e.g. "a,b,c,d,e,f" becomes "a,b,c,d,------,f"; values
                        ' with fewer than five fields are kept, and a later save writes the
                        ' replaced text.
                        Select Case Prv_IniData(Prv_CntData).Section
                            Case "EditGraphGridPower"
                                Select Case Prv_IniData(Prv_CntData).Key

                                    Case "AVG_Q[var]", "MAX_Q[var]", "MIN_Q[var]"

                                        Dim w_SubStr() As String = Split(Prv_IniData(Prv_CntData).Value, ",")
                                        If w_SubStr.Count >= 5 Then
                                            w_SubStr(4) = "------"
                                            Prv_IniData(Prv_CntData).Value = Join(w_SubStr, ",")
                                        End If

                                End Select

                        End Select

                        Prv_CntData += 1
                    End If

                Loop
            End Using
        Catch ex As System.Exception
            ' Errors from opening, decoding or parsing go to the caller; entries read before the
            ' failure stay in the array.
            Throw ex
        End Try

        '計測時間の記録
        Dbg_Stopwatch.Stop()
    End Sub

    ''' <summary>
    ''' プリセットファイルの保存
    ''' </summary>
    Protected Sub SaveToFile(ByVal Arg_FileName As String, ByVal Arg_Encode As System.Text.Encoding)

        Dim i As Integer

        Dim w_String As New System.Text.StringBuilder
        Dim w_Section As String
        Dim w_Key As String
        Dim w_Val As String
        ' Starts empty, so leading entries with an empty section are written with no header,
        ' matching how LoadFromFile stores keys above the first header.
        Dim w_Sec As String = ""

        Try

            For i = 0 To Prv_CntData - 1
                w_Section = Prv_IniData(i).Section
                w_Key = Prv_IniData(i).Key
                w_Val = Prv_IniData(i).Value

                ' A header is written each time the section differs from the previous entry's, so
                ' a section whose entries are not adjacent is written under several headers; a
                ' blank line goes between sections but not before the first.
                If w_Section <> w_Sec Then
                    If w_Sec <> "" Then
                        w_String.AppendLine("")
                    End If
                    w_String.AppendLine("[" & w_Section & "]")
                    w_Sec = w_Section
                End If

                w_String.AppendLine(w_Key & "=" & w_Val)

            Next

            ' Overwrites the whole file in the given encoding. Lines end in CRLF on every platform,
            ' as the meter and the readers of a preset sent to it expect.
            My.Computer.FileSystem.WriteAllText(Arg_FileName, w_String.ToString.Replace(Environment.NewLine, vbCrLf), False, Arg_Encode)

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' プリセットデータの追加
    ''' </summary>
    Protected Sub AddNew(ByVal Arg_Sec As String, ByVal Arg_Key As String, ByVal Arg_Val As String)

        Dim i As Integer
        Dim Pos As Integer = -1
        ' There is no Exit For, so Pos ends at the last entry of the section, or stays -1 if there
        ' is none.
        For i = 0 To Prv_CntData - 1
            If Prv_IniData(i).Section = Arg_Sec Then
                Pos = i
            End If
        Next

        ReDim Preserve Prv_IniData(Prv_CntData)

        ' Moves entries after Pos up one slot, working from the end down so none is overwritten
        ' before it is copied; e.g. with A1,A2,B1 and a new A entry, Pos becomes 2 and the result
        ' is A1,A2,new,B1.
        If Pos <> -1 Then
            Pos += 1
            For i = Prv_CntData To Pos Step -1
                Prv_IniData(i).Section = Prv_IniData(i - 1).Section
                Prv_IniData(i).Key = Prv_IniData(i - 1).Key
                Prv_IniData(i).Value = Prv_IniData(i - 1).Value
            Next
        Else
            Pos = Prv_CntData
        End If
        ' No duplicate check here; SetValue and GetValue search first, and a directly added
        ' duplicate would be shadowed because lookups take the first match.
        Prv_IniData(Pos).Section = Arg_Sec
        Prv_IniData(Pos).Key = Arg_Key
        Prv_IniData(Pos).Value = Arg_Val

        Prv_CntData += 1
    End Sub

    ''' <summary>
    ''' プリセットデータの設定
    ''' </summary>
    Public Sub SetValue(ByVal Arg_Sec As String, ByVal Arg_Key As String, ByVal Arg_Val As String)

        Dim f_Found As Boolean = False
        Dim i As Integer
        For i = 0 To Prv_CntData - 1
            If (Prv_IniData(i).Section = Arg_Sec) And (Prv_IniData(i).Key = Arg_Key) Then
                Prv_IniData(i).Value = Arg_Val
                f_Found = True
                Exit For
            End If
        Next

        If f_Found = False Then
            AddNew(Arg_Sec, Arg_Key, Arg_Val)
        End If

    End Sub

    ''' <summary>
    ''' プリセットデータの取得
    ''' </summary>
    Public Function GetValue(ByVal Arg_Sec As String, ByVal Arg_Key As String, ByVal Arg_Def As String) As String

        Dim f_Found As Boolean = False
        Dim i As Integer
        Dim w_Val As String = ""
        For i = 0 To Prv_CntData - 1
            If (Prv_IniData(i).Section = Arg_Sec) And (Prv_IniData(i).Key = Arg_Key) Then
                w_Val = Prv_IniData(i).Value
                f_Found = True
                Exit For
            End If
        Next

        ' A missing key is inserted with the default, so reading changes the data and a later save
        ' writes the default into the file.
        If f_Found = False Then
            AddNew(Arg_Sec, Arg_Key, Arg_Def)
            w_Val = Arg_Def
        End If

        Return w_Val
    End Function

    ''' <summary>
    ''' プリセットデータの取得
    ''' </summary>
    Public Function GetValueArray(ByVal Arg_Sec As String, ByRef Arg_AryValue() As String) As Integer

        Dim w_Cnt As Integer = 0
        Dim i As Integer

        ReDim Arg_AryValue(-1)

        For i = 0 To Prv_CntData - 1
            If Prv_IniData(i).Section = Arg_Sec Then
                ReDim Preserve Arg_AryValue(w_Cnt)
                Arg_AryValue(w_Cnt) = Prv_IniData(i).Value
                w_Cnt += 1
            End If
        Next

        Return w_Cnt
    End Function

    ''' <summary>
    ''' プリセットデータの取得
    ''' </summary>
    Public Function GetKeyValueArray(ByVal Arg_Sec As String, ByRef Arg_AryKeyValue() As String) As Integer

        Dim w_Cnt As Integer = 0
        Dim idx As Integer

        ReDim Arg_AryKeyValue(-1)

        For idx = 0 To Prv_CntData - 1
            If Prv_IniData(idx).Section = Arg_Sec Then
                ReDim Preserve Arg_AryKeyValue(w_Cnt)
                ' Key and value are joined with a comma; since the value may hold commas too,
                ' splitting the result gives the key first and then the value's fields.
                Arg_AryKeyValue(w_Cnt) = Prv_IniData(idx).Key & "," & Prv_IniData(idx).Value
                w_Cnt += 1
            End If
        Next

        Return w_Cnt
    End Function

    ''' <summary>
    ''' INIファイル(Ini_Public)の削除 対象Section
    ''' </summary>
    ''' <param name="Arg_Sec">Section名</param>
    ''' <remarks></remarks>
    Public Sub Del_Function(ByVal Arg_Sec As String)

        Dim Arr_Del As Integer() = New Integer() {}

        '削除対象Sectionの添え字取得
        For idx As Integer = 0 To Prv_CntData - 1

            If Prv_IniData(idx).Section = Arg_Sec Then
                ReDim Preserve Arr_Del(Arr_Del.Length)
                '判明したらArr_Delに追加
                Arr_Del(Arr_Del.Length - 1) = idx
            End If

        Next

        If Arr_Del.Length > 0 Then
            '削除対象のEndIndex + 1のサイズでつくる
            Dim sub_ArrKey(Prv_CntData - Arr_Del.Length - 1) As Struct_IniItem
            Dim int_Min As Integer = Arr_Del.Min
            Dim int_Max As Integer = Arr_Del.Max

            'classごとコピー
            Array.Copy(Prv_IniData, 0, sub_ArrKey, 0, int_Min)
            If Prv_IniData.Length - 1 > int_Max Then
                Array.Copy(Prv_IniData, int_Max + 1, sub_ArrKey, int_Min, Prv_IniData.Length - int_Max - 1)
            End If

            ReDim Prv_IniData(sub_ArrKey.Length - 1)
            Array.Copy(sub_ArrKey, Prv_IniData, sub_ArrKey.Length)
            ' If every entry belonged to the section, array and count become empty; an absent
            ' section leaves both unchanged.
            Prv_CntData = Prv_IniData.Length

        End If

    End Sub

End Class
