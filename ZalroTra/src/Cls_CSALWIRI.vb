Imports System.IO

''' <summary>
''' 結線別グラフ表示設定(ユーザー設定)
''' The user's copy of the wiring*.def files, Conf\wiring*.ini, which MyApplication_Startup makes
''' from the defaults. The viewers read and change it with GetDictionary and SetValue, and Save
''' writes it back.
''' </summary>
''' <remarks></remarks>
Public Class Cls_CSALWIRI
    Inherits Cls_CSALWIRD

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' 設定ファイル名: Documents\&lt;CurrentPath&gt;\Conf\ plus the .def name of the graph type with .ini.
    ''' </summary>
    Private Shared Function IniPath(ByVal Arg_GraphCodeInfoName As String, ByVal Arg_Wiring As String) As String
        Return System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & Path.DirectorySeparatorChar & CyteVik.Mod_MCALKEWC.CurrentPath _
            & Path.DirectorySeparatorChar & Cls_CSALPRTI.CONST_FOLDER_CONF & Path.DirectorySeparatorChar & Path.ChangeExtension(DefFileName(Arg_GraphCodeInfoName, Arg_Wiring), "ini")
    End Function

    ''' <summary>
    ''' 設定ファイルの読込
    ''' </summary>
    Public Shadows Sub Load(ByVal Arg_GraphCodeInfoName As String _
                     , Optional ByVal Arg_Wiring As String = "")
        Try
            LoadFromFile(IniPath(Arg_GraphCodeInfoName, Arg_Wiring), System.Text.Encoding.Unicode)
        Catch ex As Exception
            MessageBox.Show(My.Resources.EnvLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' 設定ファイルの保存
    ''' </summary>
    Public Sub Save(ByVal Arg_GraphCodeInfoName As String _
                     , Optional ByVal Arg_Wiring As String = "")
        Try
            SaveToFile(IniPath(Arg_GraphCodeInfoName, Arg_Wiring), System.Text.Encoding.Unicode)
        Catch ex As Exception
            MessageBox.Show(My.Resources.EnvSaveError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
