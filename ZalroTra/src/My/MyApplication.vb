' Runs at application startup to prepare a per-user data folder under the Documents folder and to
' tidy its PcData area. The folder path is assembled from resource strings, and a fixed set of
' subfolders is created under it. Each .def file beside the executable is seeded into Conf as an
' .ini file. Each PcData subfolder is then moved to a serial-number path that Fnc_GetImportPath
' reads from the folder's own info file. Fnc_IsInsideFolder keeps that destination inside PcData,
' and the user is asked before an existing destination is replaced.
Imports System.IO

Namespace My
    ' The following events are available for MyApplication:
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.  This event is not raised if the application terminates abnormally.
    ' UnhandledException: Raised if the application encounters an unhandled exception.
    ' StartupNextInstance: Raised when launching a single-instance application and the application is already active. 
    ' NetworkAvailabilityChanged: Raised when the network connection is connected or disconnected.
    Partial Friend Class MyApplication
        ''' <summary>
        ''' These subfolders are created on every startup; Conf and PcData must stay in this list
        ''' because the steps below copy into Conf and enumerate PcData, which would throw if either
        ''' folder were missing.
        ''' </summary>
        Private MyFolders As String() = New String() {"Conf", "Log", "Monitor", "PcData", "Preset", "Sync"}

        Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim TargetFolders() As String
            Dim TargetFiles() As String
            Dim TargetFile As String
            Dim WorkPath As String
            Dim DestFile As String
            Dim InfoPath As String
            Dim DestPath As String
            Dim TargetFolder As String
            Dim f As String
            Dim SourcePath As String
            Dim CurrentName As String

            DestPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            '保存先フォルダの指定
            DestPath = DestPath & Path.DirectorySeparatorChar & My.Resources.ConstFolderFenvilor
            ' The WinV2 level is optional, and an empty resource string leaves it out of the path.
            If 0 < My.Resources.ConstFolderWinV2.Length Then
                DestPath = DestPath & Path.DirectorySeparatorChar & My.Resources.ConstFolderWinV2
            End If
            DestPath = DestPath & Path.DirectorySeparatorChar & My.Resources.ConstMeterFolder
            '保存先のフォルダがない時は、新規に作成する 
            If Not Directory.Exists(DestPath) Then
                Directory.CreateDirectory(DestPath)
            End If
            For Each TargetFolder In MyFolders
                CurrentName = DestPath & Path.DirectorySeparatorChar & TargetFolder
                '保存先のフォルダがない時は、新規に作成する 
                If Not Directory.Exists(CurrentName) Then
                    Directory.CreateDirectory(CurrentName)
                End If
            Next

            SourcePath = My.Application.Info.DirectoryPath

            'configフォルダ
            WorkPath = DestPath & Path.DirectorySeparatorChar & "Conf"
            'コピー対象ファイルを抽出
            TargetFiles = System.IO.Directory.GetFiles(SourcePath, "*.def", System.IO.SearchOption.TopDirectoryOnly)
            For Each f In TargetFiles
                ' Only the extension changes, so "abc.def" is seeded as Conf\abc.ini; an existing
                ' .ini is never overwritten, which keeps user edits across restarts.
                TargetFile = WorkPath & Path.DirectorySeparatorChar & Path.GetFileNameWithoutExtension(f) & ".ini"
                If Not System.IO.File.Exists(TargetFile) Then
                    System.IO.File.Copy(f, TargetFile)
                End If
            Next

            WorkPath = DestPath & Path.DirectorySeparatorChar & "PcData"
            ' サブディレクトリのリストを取得する
            TargetFolders = Directory.GetDirectories(WorkPath, "*", System.IO.SearchOption.TopDirectoryOnly)
            For Each TargetFolder In TargetFolders
                ' The info file sits inside the folder it describes; for a folder named X1 the
                ' file is "INIX1" followed by the ExtName resource.
                InfoPath = "INI" & Path.GetFileName(TargetFolder) & My.Resources.ExtName
                InfoPath = TargetFolder & Path.DirectorySeparatorChar & InfoPath
                DestFile = Fnc_GetImportPath(InfoPath)
                ' Nothing means the info file is missing or has no serial line, so the folder is
                ' left where it is.
                If DestFile Is Nothing Then
                    Continue For
                End If

                ' The relative "serial\folder" result is anchored under PcData here.
                DestFile = WorkPath & Path.DirectorySeparatorChar & DestFile
                ' A serial containing ".." or a rooted path could resolve outside PcData, so such
                ' folders are skipped.
                If Not Fnc_IsInsideFolder(WorkPath, DestFile) Then
                    Continue For
                End If
                ' A destination that resolves to the source folder itself is skipped as well.
                If String.Equals(Path.GetFullPath(DestFile).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar), Path.GetFullPath(TargetFolder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar), StringComparison.OrdinalIgnoreCase) Then
                    Continue For
                End If

                If My.Computer.FileSystem.DirectoryExists(DestFile) Then
                    ' Yes deletes the existing destination and continues. No and Cancel both stop
                    ' processing, leaving this folder and any later folders untouched.
                    Select Case MessageBox.Show("[" & Path.GetFileName(TargetFolder) & "]" & My.Resources.UpdateConfirm, My.Resources.AppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                        Case Windows.Forms.DialogResult.No
                            Exit For
                        Case Windows.Forms.DialogResult.Cancel
                            Exit Sub
                    End Select
                    My.Computer.FileSystem.DeleteDirectory(DestFile, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If

                '移動先のフォルダがない時は、新規に作成する
                If Not Directory.Exists(DestFile) Then
                    ' CreateDirectory also creates the intermediate serial folder, so the move has
                    ' a parent to land in.
                    Directory.CreateDirectory(DestFile)
                End If

                ' Move failures are swallowed, including a cancel from the shell dialogs. The loop
                ' then continues with the next folder.
                Try
                    '対象フォルダーから移動先のフォルダーへ移動
                    My.Computer.FileSystem.MoveDirectory(TargetFolder, DestFile, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)
                Catch ex As Exception
                End Try
            Next

        End Sub

        ''' <summary>
        ''' メーカー型式(旧名称:機種)を検証し、対応するフォルダ書き出しパスを返す
        ''' </summary>
        ''' <param name="Arg_FileName">検証するPCデータファイル名称</param>
        ''' <returns>存在する場合は書き出しパス、存在しない場合Nothing</returns>
        Private Function Fnc_GetImportPath(ByVal Arg_FileName As String) As String
            Dim _File As IO.StreamReader = Nothing
            Dim TmpData As String
            Dim TmpFct As String = Nothing
            Dim TmpKsg As String = Nothing

            Try
                If Not IO.File.Exists(Arg_FileName) Then
                    Return TmpKsg
                End If

                _File = New IO.StreamReader(Arg_FileName)

                ' Lines are scanned only until the first one that starts with the exact serial
                ' prefix; any later matches are ignored.
                Do While _File.Peek >= 0
                    TmpData = _File.ReadLine
                    If TmpData.StartsWith("SERIAL NUMBER,:,'") Then
                        TmpFct = TmpData.Substring("SERIAL NUMBER,:,'".Length)
                        ' The serial is the text after the prefix up to the first comma, so
                        ' "SERIAL NUMBER,:,'A123,x" yields "A123".
                        TmpFct = TmpFct.Split(","c)(0)
                        TmpKsg = IO.Path.GetDirectoryName(Arg_FileName)
                        ' This is the last component of the info file's directory, meaning the
                        ' PcData subfolder name; with folder X1 the result becomes "A123\X1".
                        TmpKsg = TmpKsg.Substring(TmpKsg.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1, TmpKsg.Length - (TmpKsg.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1))
                        TmpKsg = TmpFct & IO.Path.DirectorySeparatorChar & TmpKsg
                        Exit Do
                    End If
                Loop

            Catch ex As Exception
            Finally
                If _File IsNot Nothing Then _File.Close()
            End Try

            Return TmpKsg

        End Function

        ''' <summary>
        ''' 指定パスが基準フォルダの配下にあるかを判定する
        ''' </summary>
        ''' <param name="Arg_BasePath">基準フォルダ</param>
        ''' <param name="Arg_Path">判定するパス</param>
        ''' <returns>配下にある場合True</returns>
        Private Function Fnc_IsInsideFolder(ByVal Arg_BasePath As String, ByVal Arg_Path As String) As Boolean
            Try
                ' The separator is appended so that a sibling such as "PcData2" does not pass as
                ' inside "PcData". For the same reason, the base folder itself does not count as
                ' inside.
                Dim BaseFull As String = Path.GetFullPath(Arg_BasePath).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
                ' GetFullPath resolves ".." segments before the prefix test, so "PcData\..\Conf"
                ' is rejected.
                Dim TargetFull As String = Path.GetFullPath(Arg_Path)
                Return TargetFull.StartsWith(BaseFull, StringComparison.OrdinalIgnoreCase)
            Catch ex As Exception
                ' A path that GetFullPath cannot parse is treated as outside the base.
                Return False
            End Try
        End Function
    End Class

End Namespace
