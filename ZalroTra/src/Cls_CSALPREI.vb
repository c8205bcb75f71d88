''' <summary>
''' プリセットファイル
''' </summary>
''' <remarks></remarks>
Public Class Cls_CSALPREI
    Inherits Cls_CSALINIC

    ''' <summary>
    '''  プリセット・ファイル名
    ''' </summary>
    Public Const CONST_FILE_PRE_INI = "preset.ini"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' ファイルのロード
    ''' </summary>
    Public Sub Load(ByVal Arg_FileName As String)

        Dim s_SepStrs() As String = New String() {}

        Dim w_Path As String = Arg_FileName

        Try
            ' Preset files are read as Shift_JIS; any failure is shown as a warning rather than
            ' thrown, and since LoadFromFile clears the data first, a missing file leaves the
            ' preset empty so later GetVal calls return and add defaults.
            LoadFromFile(w_Path, System.Text.Encoding.GetEncoding("Shift_JIS"))

        Catch ex As Exception
            MessageBox.Show(My.Resources.PresetLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' ファイルの保存
    ''' </summary>
    Public Sub Save(ByVal Arg_FileName As String)

        Dim w_Path As String = Arg_FileName

        Try
            ' Saving errors are also only shown, so the caller cannot tell whether the file was
            ' written.
            SaveToFile(w_Path, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Catch ex As Exception
            MessageBox.Show(My.Resources.PresetSaveError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' データの読込
    ''' </summary>
    Public Function GetVal(ByVal Arg_Sec As String, ByVal Arg_Key As String, ByVal Arg_Def As String) As String

        Dim f_Found As Boolean = False

        Dim w_Val As String = ""

        Try

            ' If GetValue throws, the warning is shown and the empty string is returned, not
            ' Arg_Def.
            w_Val = GetValue(Arg_Sec, Arg_Key, Arg_Def)

        Catch ex As Exception
            MessageBox.Show(My.Resources.PresetLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return w_Val

    End Function

End Class
