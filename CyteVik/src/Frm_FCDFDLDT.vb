' Downloads the files of one folder on a meter device over CC-Link into a local folder, showing
' progress for the current file and for the whole folder. The constructor opens communication,
' moves to the device folder and builds the file list in Ary_MeterInfo. Load then starts
' Bgw_DownloadFile, whose DoWork writes each file into a ".tmp" folder and finally swaps that
' folder into place. The worker updates the UI through Invoke delegates and ReportProgress, and
' Flg_Close keeps the form open until the worker has finished and cleaned up. Sts reports whether
' construction succeeded; a failed initialisation is shown to the user but still yields a form
' object.
Imports System.IO

Public Class Frm_FCDFDLDT

    ' 初期状態
    Enum NewSts
        OK ' 正常
        ERR ' エラー
    End Enum
    ''' <summary>
    ''' Starts as ERR and becomes OK only when the constructor reaches its last step with no failed
    ''' command, no exception and no declined update.
    ''' </summary>
    Private Enm_Sts As NewSts = NewSts.ERR
    ReadOnly Property Sts() As NewSts
        Get
            Return Enm_Sts
        End Get
    End Property
    Private Str_AppName As String
    Private Obj_Meter As Cls_CCALSRPT
    Private Str_WorkingDir As String
    Private Str_DownloadFolder As String
    Private Str_DownloadFolder_temp As String
    ''' <summary>
    ''' One entry per folder name passed to the constructor. FileName and FileSize are indexed by
    ''' the device's file-list position, so slots for non-file entries stay Nothing. Idx stays -1
    ''' when no file was listed, which makes DoWork skip the entry.
    ''' </summary>
    Private Structure MeterInfo
        Dim Idx As Integer
        Dim FolderName As String
        Dim FolderSize As Integer
        Dim FileName() As String
        Dim FileSize() As Integer
        Dim UpdateTime As DateTime

    End Structure
    ''' <summary>
    ''' Idx_MeterInfo and Idx_MeterFileInfo are the loop variables of DoWork, and DispFileName reads
    ''' them on the UI thread to pick the name to show.
    ''' </summary>
    Private Ary_MeterInfo As MeterInfo() = New MeterInfo() {}
    Private Idx_MeterInfo As Integer
    Private Idx_MeterFileInfo As Integer
    ''' <summary>
    ''' False only while DoWork runs; FormClosing uses it to choose between letting the form close
    ''' and asking the worker to stop.
    ''' </summary>
    Private Flg_Close As Boolean ' フォームクローズ
    ' ダウンロード結果状態
    Private Enum DownloadSts
        OK          ' 正常
        CANCEL      ' キャンセル
        WRITE_ERR = -3 ' 書込みエラー
        ERR = -999  ' エラー
    End Enum
    ''' <summary>
    ''' Stays ERR unless DoWork finishes every rename, and FormClosing maps only OK to
    ''' DialogResult.OK.
    ''' </summary>
    Private Enm_DownloadSts As DownloadSts

    ' プログレスバー例外値
    Private Enum ProgressException
        FILE_NAME_DISP = -1
        UPDATE_CONFIRM = -2
    End Enum
    ''' <summary>
    ''' -1 forces the first computed percentage to be reported. DispFileName resets it to 0 together
    ''' with the bar for each new file, and only changed values are sent to ReportProgress.
    ''' </summary>
    Private Int_PrgOneValue As Integer '0～100以外値(100を２回加算しないための制御)
    Private Flg_Update As Boolean
    Private Prv_DispDownloadSize As String
    ' フォームクロージー
    Private Sub Frm_FCDFDLDT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Flg_Close = True Then

            ' CC-Link通信終了
            CommunicateEnd()

            ' ダイアログに処理結果を渡す
            If Enm_DownloadSts = DownloadSts.OK Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If

        Else
            ' ダウンロード停止
            DownloadStop()
            ' フォームクロージングキャンセル
            e.Cancel = True
        End If

    End Sub

    ' CC-Link通信終了処理
    Private Sub CommunicateEnd()

        ' Exceptions are swallowed so that closing the form or reporting an init error is not
        ' interrupted; both commands share one Try, so a failure in the first skips the second.
        Try

            'データ通信終了
            Obj_Meter.IF_CMD_DataConnectEnd()

            'CC-Link通信終了
            Obj_Meter.IF_CMD_CommunicateEnd()

        Catch ex As Exception
            '例外なし(メクラメチノウ)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Starts the download unconditionally. Prg_One runs 0 to 100 for the current file, while
    ''' Prg_All is sized per folder by InitPrgAll.
    ''' </summary>
    Private Sub Frm_FSDLDLDT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' プログレスバー初期値設定
        Me.Prg_One.Minimum = 0
        Me.Prg_One.Maximum = 100
        Me.Prg_One.Value = 0

        ' ダウンロード開始
        Bgw_DownloadFile.RunWorkerAsync()

    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        ' ダウンロード停止
        DownloadStop()
    End Sub

    ' コンストラクタ
    Public Sub New(ByVal Arg_AppName As String, _
                   ByVal Arg_Meter As Cls_CCALSRPT, _
                   ByVal Arg_WorkingDir As String, _
                   ByVal Arg_DownloadFolder As String, _
                   ByVal Arg_FolderName() As String)

        ' Each device command reports success through IsIF_CMD_NormalEnd, and any failure jumps to
        ' L_End with Enm_Sts still ERR; swallowed exceptions end in the same place.
        Try

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            Call InitializeComponent()
            Dim Str_LastWriteTime As String = ""
            Dim Str_FileName As String = ""
            Dim Int_FileSize As Integer

            ' 初期化
            Str_AppName = Arg_AppName
            Obj_Meter = Arg_Meter
            Str_WorkingDir = Arg_WorkingDir
            ' The local target uses the first folder name, while the device path below uses the
            ' last one. For example, "C:\dl" with name "A" gives "C:\dl\A" and the temp folder
            ' "C:\dl\A.tmp".
            Str_DownloadFolder = Arg_DownloadFolder & Path.DirectorySeparatorChar & Arg_FolderName(0)
            Str_DownloadFolder_temp = Str_DownloadFolder + ".tmp"
            ReDim Ary_MeterInfo(Arg_FolderName.Length - 1)
            For i As Integer = 0 To Ary_MeterInfo.Length - 1
                With Ary_MeterInfo(i)
                    .Idx = -1
                    .FolderName = Arg_FolderName(i)
                    .FolderSize = 0
                    .UpdateTime = DateTime.Now
                End With
            Next

            ' Lets the form close at once if it is closed before the worker has started.
            Flg_Close = True ' クローズ
            Enm_DownloadSts = DownloadSts.ERR

            ' ファイル一覧取得
            Obj_Meter.IF_CMD_CommunicateStart()
            If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                GoTo L_End
            End If
            ' データ通信開始
            Obj_Meter.IF_CMD_DataConnectStart()
            If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                GoTo L_End
            End If
            Obj_Meter.IF_CMD_ChangeWorkingDir(Str_WorkingDir, Nothing)
            If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                GoTo L_End
            End If
            ' The first change goes to the base directory, and this one goes to base & "/" & the
            ' last folder name, e.g. "/data" then "/data/A".
            Str_WorkingDir = Str_WorkingDir & "/" & Ary_MeterInfo(Ary_MeterInfo.Length - 1).FolderName
            Obj_Meter.IF_CMD_ChangeWorkingDir(Str_WorkingDir, Nothing)
            If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                GoTo L_End
            End If
            Dim Int_FileCount As Integer
            Obj_Meter.IF_CMD_GetFileCount(Int_FileCount)
            If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                GoTo L_End
            End If
            Dim Enm_FileType As Cls_CCALSRPT.IF_GetFileList_Type = Nothing
            Dim Dat_LastWriteTime As DateTime = Nothing
            ' Each list index i is also the index later passed to IF_CMD_GetFile, so names are
            ' stored at position i. ReDim Preserve grows the arrays to i+1 and leaves non-file
            ' entries as Nothing. For example, a list of dir, file, file gives three slots with
            ' slot 0 Nothing and Idx 3.
            For i As Integer = 0 To Int_FileCount - 1
                System.Threading.Thread.Sleep(200)
                Obj_Meter.IF_CMD_GetFileList(i, Enm_FileType, Int_FileSize, Dat_LastWriteTime, Str_FileName)
                If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                    GoTo L_End
                End If
                If Enm_FileType = Cls_CCALSRPT.IF_GetFileList_Type.FILE Then
                    ' An entry whose name equals the name stored just before it is skipped, and
                    ' its slot stays empty.
                    If Str_LastWriteTime <> Str_FileName Then
                        With Ary_MeterInfo(Ary_MeterInfo.Length - 1)
                            ReDim Preserve .FileName(i)
                            ReDim Preserve .FileSize(i)
                            .FileName(i) = Str_FileName
                            .FileSize(i) = Int_FileSize
                            .Idx = .FileName.Length
                        End With
                        Str_LastWriteTime = Str_FileName
                    End If

                End If
            Next

            ' すでにダウンロード済の場合、確認後、更新
            If My.Computer.FileSystem.DirectoryExists(Str_DownloadFolder) Then
                ' 更新するかを確認
                UpdateConfirm()
                If Flg_Update = False Then
                    GoTo L_End
                End If

            End If

            ' 一時保存フォルダが存在しない場合作成
            If My.Computer.FileSystem.DirectoryExists(Str_DownloadFolder_temp) = False Then
                Directory.CreateDirectory(Str_DownloadFolder_temp)

            End If

            ' 正常初期化
            Enm_Sts = NewSts.OK

        Catch ex As Exception
            '例外なし(メクラメチノウ)
        End Try
L_End:
        ' Communication is ended and a warning shown, but the form object is still constructed.
        If Enm_Sts <> NewSts.OK Then
            ' CC-Link通信終了
            CommunicateEnd()
            MessageBox.Show(My.Resources.DownloadnInitError, Str_AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Every exit, including success, passes through L_End, which closes
    ''' the streams, deletes the temp folder and sets Flg_Close.
    ''' </summary>
    Private Sub Bgw_Download_DoWork(ByVal sender As System.Object, _
                                    ByVal e As System.ComponentModel.DoWorkEventArgs) _
                                    Handles Bgw_DownloadFile.DoWork

        Dim Str_DownloadFile As String = ""
        Dim Obj_FileStream As FileStream = Nothing
        Dim Obj_BinaryWriter As BinaryWriter = Nothing

        Try

            ' 初期化
            Dim Byt_FileData() As Byte = New Byte() {}
            Enm_DownloadSts = DownloadSts.ERR
            Flg_Close = False
            Int_PrgOneValue = -1
            For Me.Idx_MeterInfo = 0 To Ary_MeterInfo.Length - 1
                Dim Int_FileCnt As Integer = 0
                ' Entries other than the last have no file names, so Int_FileCnt is 0 and the Idx
                ' check below skips them.
                If Ary_MeterInfo(Idx_MeterInfo).FileName IsNot Nothing Then
                    Int_FileCnt = Ary_MeterInfo(Idx_MeterInfo).FileName.Length
                End If
                Invoke(New InitPrgAllDelegate(AddressOf InitPrgAll), Int_FileCnt)
                Dim Dat_LastWriteTime As DateTime = Ary_MeterInfo(Idx_MeterInfo).UpdateTime
                Dim Int_MeterInfoIdx As Integer = Ary_MeterInfo(Idx_MeterInfo).Idx
                If Int_MeterInfoIdx >= 0 Then
                    For Me.Idx_MeterFileInfo = 0 To Int_FileCnt - 1

                        ' ダウンロード中止
                        If Bgw_DownloadFile.CancellationPending = True Then
                            e.Cancel = True
                            Enm_DownloadSts = DownloadSts.CANCEL
                            GoTo L_End
                        End If
                        ' Empty slots count as done for Prg_All so that it still reaches its
                        ' Maximum.
                        If String.IsNullOrEmpty(Ary_MeterInfo(Idx_MeterInfo).FileName(Idx_MeterFileInfo)) Then
                            Invoke(New UpdatePrgAllDelegate(AddressOf UpdatePrgAll))
                            Continue For
                        End If
                        Dim Int_FileSize As Integer = Ary_MeterInfo(Idx_MeterInfo).FileSize(Idx_MeterFileInfo)

                        ' プログレスバーにファイル名設定
                        Invoke(New DispFileNameDelegate(AddressOf DispFileName))

                        ' 一時保存フォルダに保存
                        Str_DownloadFile = Str_DownloadFolder_temp & Path.DirectorySeparatorChar & _
                                           Ary_MeterInfo(Idx_MeterInfo).FileName(Idx_MeterFileInfo)
                        ' The name from the device must resolve inside the temp folder; otherwise
                        ' the whole download ends with ERR.
                        If IsInsideFolder(Str_DownloadFolder_temp, Str_DownloadFile) = False Then
                            GoTo L_End
                        End If
                        ' FileMode.Create truncates a leftover file of the same name in the temp
                        ' folder.
                        Obj_FileStream = New FileStream(Str_DownloadFile, FileMode.Create, FileAccess.Write)
                        Obj_BinaryWriter = New BinaryWriter(Obj_FileStream)

                        Dim Int_OffsetSize As Integer = 0
                        ' IF_CMD_GetFile is called with the byte count received so far as the
                        ' offset and fills Byt_FileData with the next chunk.
                        While True

                            ' ファイルデータ取得
                            Obj_Meter.IF_CMD_GetFile(Idx_MeterFileInfo, Int_OffsetSize, Byt_FileData, True)
                            ' A failed command is treated as a cancel, so the status becomes
                            ' CANCEL rather than ERR.
                            If Obj_Meter.IsIF_CMD_NormalEnd = False Then
                                e.Cancel = True
                                Enm_DownloadSts = DownloadSts.CANCEL
                                GoTo L_End
                            End If
                            Dim Int_DataSize As Integer = Byt_FileData.Length
                            ' An empty chunk ends the file only when its listed size is 0;
                            ' otherwise the download ends with ERR.
                            If Int_DataSize <= 0 Then
                                If Int_FileSize = 0 Then
                                    Invoke(New UpdatePrgAllDelegate(AddressOf UpdatePrgAll))
                                    Exit While
                                End If
                                GoTo L_End
                            End If
                            ' ファイルサイズオーバー
                            If Int_OffsetSize + Int_DataSize > Int_FileSize Then
                                GoTo L_End
                            End If

                            ' 書込み
                            Obj_BinaryWriter.Write(Byt_FileData)

                            ' 進行度をBackgroundWorkerへ通知
                            Dim Int_val As Integer = (Int_OffsetSize + Int_DataSize) / Int_FileSize * 100
                            If Int_val < 0 Then
                                Int_val = 0
                            ElseIf Int_val > 100 Then
                                Int_val = 100
                            End If
                            If Int_val <> Int_PrgOneValue Then
                                Int_PrgOneValue = Int_val
                                Bgw_DownloadFile.ReportProgress(Int_val)
                            End If

                            ' 全てのファイルダウンロード完了
                            If Int_OffsetSize + Int_DataSize = Int_FileSize Then
                                Invoke(New UpdatePrgAllDelegate(AddressOf UpdatePrgAll))
                                System.Windows.Forms.Application.DoEvents()
                                Exit While
                            End If

                            Int_OffsetSize = Int_OffsetSize + Int_DataSize
                            ' A leading "*" marks a chunk after which CMD_Sts was not OK.
                            If Obj_Meter.CMD_Sts = Cls_CCALSRPT.IF_CMD_STS.OK Then
                                Prv_DispDownloadSize = Int_OffsetSize.ToString("#,##0") & " / " & Int_FileSize.ToString("#,##0") & " byte"
                            Else
                                Prv_DispDownloadSize = "*" & Int_OffsetSize.ToString("#,##0") & " / " & Int_FileSize.ToString("#,##0") & " byte"
                            End If

                            Invoke(New DispDownLoadSizeDelegate(AddressOf DispDownLoadSize))

                        End While

                        ' The writer is closed before SetLastWriteTime. Dat_LastWriteTime is the
                        ' UpdateTime set in the constructor, so every file gets the construction
                        ' time.
                        Obj_BinaryWriter.Close()
                        Obj_BinaryWriter = Nothing
                      
                        Obj_FileStream.Close()
                        Obj_FileStream = Nothing

                        ' プロパティ更新
                        System.IO.File.SetLastWriteTime(Str_DownloadFile, Dat_LastWriteTime)

                        ' ダウンロード後少し停止(ダウンロードが途中で停止する現象值回避)
                        System.Threading.Thread.Sleep(500)

                    Next
                End If
            Next

            ' ファイルダウンロード完了

            If My.Computer.FileSystem.DirectoryExists(Str_DownloadFolder) = True _
                Then

                ' フォルダ名称変更
                My.Computer.FileSystem.RenameDirectory(Str_DownloadFolder, _
                                                       Path.GetFileName(Str_DownloadFolder & "_"))
                My.Computer.FileSystem.RenameDirectory(Str_DownloadFolder_temp, _
                                                       Path.GetFileName(Str_DownloadFolder))
                My.Computer.FileSystem.RenameDirectory(Str_DownloadFolder & "_", _
                                                       Path.GetFileName(Str_DownloadFolder_temp))

            Else

                ' フォルダ名称変更 
                My.Computer.FileSystem.RenameDirectory(Str_DownloadFolder_temp, _
                                                       Path.GetFileName(Str_DownloadFolder))

            End If
            Enm_DownloadSts = DownloadSts.OK

        Catch ex As Exception
            '例外なし
        End Try
' Reached on success as well; after a failure the temp deletion removes partial files, and after a
' swap it removes the previous folder contents.
L_End:
        ' ストリーム処理
        Try

            ' キャンセル
            If Obj_FileStream Is Nothing = False Then
                Obj_FileStream.Close()
            End If
            If Obj_BinaryWriter Is Nothing = False Then
                Obj_BinaryWriter.Close()
            End If

            ' 一時保存ファイルの削除
            If My.Computer.FileSystem.DirectoryExists(Str_DownloadFolder_temp) = True Then
                My.Computer.FileSystem.DeleteDirectory(Str_DownloadFolder_temp, _
                                                       FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

        Catch exx As Exception
            '例外なし
        End Try

        ' Set last so that the FormClosing raised by RunWorkerCompleted can proceed.
        Flg_Close = True ' クローズ

    End Sub

    ' 保存先がフォルダ内かを判定
    Private Function IsInsideFolder(ByVal Arg_Folder As String, ByVal Arg_File As String) As Boolean
        ' The appended separator stops sibling prefixes from matching: base "C:\dl\A.tmp\" rejects
        ' "C:\dl\A.tmp2\x", and "..\x" resolves to "C:\dl\x", which is also rejected. The
        ' comparison ignores case.
        Dim Str_Base As String = Path.GetFullPath(Arg_Folder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim Str_Full As String = Path.GetFullPath(Arg_File)
        Return Str_Full.StartsWith(Str_Base, StringComparison.OrdinalIgnoreCase)
    End Function

    ' ファイル名表示
    Private Delegate Sub DispFileNameDelegate()
    ''' <summary>
    ''' Invoked before each file's first chunk, so the new file's percentages are reported starting
    ''' from 0.
    ''' </summary>
    Private Sub DispFileName()
        ' ファイル名プログレスバーに表示
        Lbl_FileName.Text = Ary_MeterInfo(Idx_MeterInfo).FileName(Idx_MeterFileInfo)
        Int_PrgOneValue = 0
        Prg_One.Value = 0
    End Sub

    Public Delegate Sub UpdateConfirmDelegate()
    ''' <summary>
    ''' Called directly from the constructor on the UI thread; only Yes sets Flg_Update.
    ''' </summary>
    Private Sub UpdateConfirm()
        If MessageBox.Show(My.Resources.UpdateConfirm, Str_AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
            Flg_Update = True

        Else
            Flg_Update = False
        End If

    End Sub

    ' ファイルサイズ表示
    Private Delegate Sub DispDownLoadSizeDelegate()
    Private Sub DispDownLoadSize()
        ' ダウンロードサイズ表示
        Lbl_DownloadSize.Text = Prv_DispDownloadSize
    End Sub

    ' プログレスバー初期化
    Private Delegate Sub InitPrgAllDelegate(ByVal Arg_FileCnt As Integer)
    ''' <summary>
    ''' Maximum is the number of slots, empty ones included, each counted once by UpdatePrgAll.
    ''' </summary>
    Private Sub InitPrgAll(ByVal Arg_FileCnt As Integer)
        Prg_All.Minimum = 0
        Prg_All.Maximum = Arg_FileCnt
        Prg_All.Value = 0
    End Sub

    ' プログレスバー更新
    Private Delegate Sub UpdatePrgAllDelegate()
    Private Sub UpdatePrgAll()
        ' Invoked once per slot: for an empty slot, a zero-size file or a completed file.
        Prg_All.Value += 1
    End Sub

    ''' <summary>
    ''' All three outcomes close the form; because Flg_Close is already True, FormClosing ends
    ''' communication and sets DialogResult from Enm_DownloadSts.
    ''' </summary>
    Private Sub Bgw_Download_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
        Handles Bgw_DownloadFile.RunWorkerCompleted

        ' エラー発生
        If e.Error IsNot Nothing Then
            ' エラー処理

            ' キャンセルイベント発生 
        ElseIf e.Cancelled = True Then
            ' 中止時の処理

        Else
            ' 正常終了

        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Receives the 0 to 100 values reported by DoWork, only when they change.
    ''' </summary>
    Private Sub Bgw_DownloadFile_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bgw_DownloadFile.ProgressChanged

        'プログレスバーに処理の進行度を表示する
        Prg_One.Value = e.ProgressPercentage

    End Sub

    ''' <summary>
    ''' Sets Prg_All directly, whose Maximum is a slot count rather than 100.
    ''' </summary>
    Private Sub Bgw_DownloadAll_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bgw_DownloadAll.ProgressChanged
        'プログレスバーに処理の進行度を表示する
        Prg_All.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' DoWork checks CancellationPending only before starting each file; within a file, the loop
    ''' runs until the file completes or a command reports failure.
    ''' </summary>
    Private Sub DownloadStop()
        ' DataFile停止
        Obj_Meter.IF_ReceiveStop()
        ' ダウンロード停止
        Bgw_DownloadFile.CancelAsync()
        Bgw_DownloadAll.CancelAsync()
    End Sub

End Class
