''' <summary>
''' プリントファイル
''' </summary>
''' <remarks></remarks>
Public Class Cls_CSALPRTI
    Inherits Cls_CSALINIC

    ''' <summary>
    '''  プリント・ファイル名
    ''' </summary>
    Public Const CONST_FILE_PRT_INI = "print.ini"

    Public Const CONST_FOLDER_CONF = "Conf"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' ファイルのロード
    ''' </summary>
    Public Sub Load()

        Dim s_SepStrs() As String = New String() {}

        ' The path is the user's Personal folder, then the value of
        ' CyteVik.Mod_MCALKEWC.CurrentPath, then the Conf folder, then print.ini, joined with the
        ' platform's directory separator.
        Dim w_Path As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)


        w_Path = w_Path & System.IO.Path.DirectorySeparatorChar & CyteVik.Mod_MCALKEWC.CurrentPath & System.IO.Path.DirectorySeparatorChar & CONST_FOLDER_CONF

        w_Path += System.IO.Path.DirectorySeparatorChar & CONST_FILE_PRT_INI

        Try
            ' print.ini is read as UTF-16 (Encoding.Unicode); a failure is only shown as a warning
            ' and leaves the data empty or partly loaded.
            LoadFromFile(w_Path, System.Text.Encoding.Unicode)
        Catch ex As Exception
            MessageBox.Show(My.Resources.PrtLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub


    ''' <summary>
    ''' データの読込
    ''' </summary>
    Public Function GetVal(ByVal Arg_Sec As String, ByVal Arg_Key As String, ByVal Arg_Def As String) As String

        Dim f_Found As Boolean = False

        Dim w_Val As String = ""

        Try

            ' Missing keys are added with their default by GetValue; if it throws, the empty
            ' string is returned instead of Arg_Def.
            w_Val = GetValue(Arg_Sec, Arg_Key, Arg_Def)

        Catch ex As Exception
            MessageBox.Show(My.Resources.PrtLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Return w_Val

    End Function

End Class
