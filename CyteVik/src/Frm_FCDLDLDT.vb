''' <summary>
''' A dialog that downloads a given list of files from the meter object into a local folder. The
''' constructor opens the meter session, changes to the working directory, and matches each
''' requested name against the meter's file listing to record its index, size and timestamp. Load
''' then starts a BackgroundWorker that reads each matched file in chunks, writes it to disk, and
''' drives the two progress bars and labels through Invoke and ReportProgress. Flg_Close ties
''' closing to the worker: a close attempt while it runs only requests a stop. When the worker ends
''' it closes the form, and the session is ended and DialogResult set from the download status.
''' </summary>
Public Class Frm_FCDLDLDT

    '状態
    Public Enum NewSts As Integer
        OK = 0
        [ERR] = 1
    End Enum

    Public ReadOnly Property Sts() As NewSts
        Get
            ' Callers should check this after construction: it stays ERR unless the constructor
            ' reached its last step.
            Sts = Enm_Sts
        End Get
    End Property
    ''' <summary>
    ''' Starts as ERR so that any Exit Try or exception in the constructor leaves the error state.
    ''' </summary>
    Private Enm_Sts As NewSts = NewSts.ERR

    '例外のためのプログレスバー値
    Private Enum ProgressException As Integer
        ''' <summary>
        ''' Negative so these values can never equal a real percentage in the 0–100 range.
        ''' </summary>
        FILE_NAME_DISP = -1 '手動でファイル名を表示
        UPDATE_CONFIRM = -2 '上書き確認
    End Enum

    Private Str_AppName As String           'アプリケーション名

    Private Obj_Meter As Cls_CCALSRPT       'メーター
    Private Str_WorkingDir As String        'カレントワーキングディレクトリフォルダ
    Private Str_DownloadFolder As String    'ダウンロード先のフォルダ

    Private Structure MeterInfo 'メーター情報構造体
        Dim Idx As Integer
        Dim FileName As String
        Dim Size As Integer
        Dim UpdateTime As Date
    End Structure
    ''' <summary>
    ''' Empty until the constructor sizes it, one entry per requested file name. An entry whose Idx
    ''' stays -1 was not found on the meter, and the worker skips it.
    ''' </summary>
    Private Ary_MeterInfo(-1) As MeterInfo   'メーター情報配列
    ''' <summary>
    ''' Field shared across threads: the worker loops with it directly, and DispFileName reads it on
    ''' the UI thread through Invoke. The constructor declares a local of the same name, which hides
    ''' this field there.
    ''' </summary>
    Private Idx_MeterInfo As Integer        '取得中のメーター情報インデックス

    ''' <summary>
    ''' True whenever no download is running; FormClosing refuses to close while it is False.
    ''' </summary>
    Private Flg_Close As Boolean    'クローズしていいフラグ

    'ファイル取得状態（↓返す値と同じならＯＫ）
    Private Enum DownloadSts As Integer
        [OK] = 0
        CANCEL = 1
        WRITE_ERR = -3
        [ERR] = -999
    End Enum
    ''' <summary>
    ''' Set to ERR when the worker starts and to OK only after every entry is processed without
    ''' leaving early; FormClosing maps it to DialogResult.
    ''' </summary>
    Private Enm_DownloadSts As DownloadSts

    ''' <summary>
    ''' Last percentage sent, kept so ReportProgress is called only when the value changes.
    ''' </summary>
    Private Int_PrgOneValue As Integer  'プログレスバー1の前回値

    ''' <summary>
    ''' Written by UpdateConfirm on the UI thread and read by the worker right after the synchronous
    ''' Invoke returns.
    ''' </summary>
    Private Flg_Update As Boolean   '更新フラグ

    ''' <summary>
    ''' Built on the worker thread and copied to the label by DispDownLoadSize on the UI thread.
    ''' </summary>
    Private Prv_DispDownloadSize As String  'ダウンロードサイズ

    Private Delegate Sub DispFileNameDelegate() 'マルチスレッド処理用
    Private Delegate Sub DispDownLoadSizeDelegate() 'マルチスレッド処理用
    Public Delegate Sub UpdateConfirmDelegate() 'マルチスレッド処理用

    Private Sub Frm_FCDLDLDT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Flg_Close Then
            'クローズしていいなら
            CommunicateEnd()        '通信終了
            If Enm_DownloadSts = DownloadSts.OK Then
                'ダウンロード成功なら
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                'それ以外なら
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        Else
            'クローズしてはいけないなら
            Call DownloadStop()
            ' The close is refused, but once the worker stops it sets Flg_Close and calls Close
            ' again, which then succeeds.
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Ends the data connection before the session. Exceptions are swallowed so this can run after
    ''' a partial setup or on every close.
    ''' </summary>
    Private Sub CommunicateEnd()

        'データ通信終了
        Try
            Call Obj_Meter.IF_CMD_DataConnectEnd()
            Call Obj_Meter.IF_CMD_CommunicateEnd()

        Catch Ex As Exception

        End Try

    End Sub

    Private Sub Frm_FSDLDLDT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'プログレスバーを初期化
        Prg_All.Minimum = 0
        ' One step per requested file; Prg_One shows the percentage of the current file.
        Prg_All.Maximum = Ary_MeterInfo.Length
        Prg_All.Value = 0
        Prg_One.Minimum = 0
        Prg_One.Maximum = 100
        Prg_One.Value = 0

        'ダウンロード処理開始
        Bgw_Download.RunWorkerAsync()

    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        'キャンセルクリック

        Call DownloadStop() 'ダウンロード停止

    End Sub


    ''' <summary>
    ''' The meter steps run in a fixed order: start session, start data connection, change
    ''' directory, count files, then list each file. Any step that does not end normally jumps out,
    ''' leaving Sts at ERR.
    ''' </summary>
    Public Sub New(ByVal Arg_AppName As String, ByVal Arg_Meter As Cls_CCALSRPT, ByVal Arg_WorkingDir As String, ByVal Arg_DownloadFolder As String, ByVal Arg_FileName() As String)

        'メーター情報配列を作成
        Dim Idx_MeterInfo As Integer
        Dim Idx_FileInfo As Integer
        Dim UpdateTimeTmp As Date
        Dim FileTypeTmp As Cls_CCALSRPT.IF_GetFileList_Type
        Dim IdxTmp As Integer
        Dim SizeTmp As Integer

        Try

            '画面を初期化
            Me.InitializeComponent()

            Dim FileNameTmp As String = ""

            Str_AppName = Arg_AppName                   'アプリケーション名を取得
            Obj_Meter = Arg_Meter                       'メーターをコピー
            Str_WorkingDir = Arg_WorkingDir             'カレントワーキングディレクトリフォルダを取得
            Str_DownloadFolder = Arg_DownloadFolder     'ダウンロード先のフォルダを取得

            'メーター情報配列数を決定
            ReDim Ary_MeterInfo(Arg_FileName.Length - 1)

            'メーター情報配列を初期化
            For Idx_MeterInfo = 0 To Ary_MeterInfo.Length - 1
                ' Defaults for a name not on the meter: Idx -1 marks it as skipped, and Size 0
                ' with the current time stand in.
                Ary_MeterInfo(Idx_MeterInfo).Idx = -1                       'インデックス
                Ary_MeterInfo(Idx_MeterInfo).FileName = Arg_FileName(Idx_MeterInfo)   'ファイル名
                Ary_MeterInfo(Idx_MeterInfo).Size = 0                       'サイズ
                Ary_MeterInfo(Idx_MeterInfo).UpdateTime = Date.Now          '更新日時

            Next

            ' True here so the form can still be closed if initialization fails before the worker
            ' starts.
            Flg_Close = True                            'クローズしていいフラグを初期化
            Enm_DownloadSts = DownloadSts.[ERR]         'ダウンロード状態を初期化

            Call Obj_Meter.IF_CMD_CommunicateStart()        '通信開始
            If Not Obj_Meter.IsIF_CMD_NormalEnd Then Exit Try

            Call Obj_Meter.IF_CMD_DataConnectStart()        'データ通信開始
            If Not Obj_Meter.IsIF_CMD_NormalEnd Then Exit Try

            Call Obj_Meter.IF_CMD_ChangeWorkingDir(Str_WorkingDir, Nothing) 'カレントディレクトリを変更
            If Not Obj_Meter.IsIF_CMD_NormalEnd Then Exit Try

            Call Obj_Meter.IF_CMD_GetFileCount(IdxTmp)      'ファイル数を取得
            If Not Obj_Meter.IsIF_CMD_NormalEnd Then Exit Try

            For Idx_FileInfo = 0 To IdxTmp - 1
                'ファイル数分

                Call Obj_Meter.IF_CMD_GetFileList(Idx_FileInfo, FileTypeTmp, SizeTmp, UpdateTimeTmp, FileNameTmp) 'ファイル情報を取得
                If Not Obj_Meter.IsIF_CMD_NormalEnd Then Exit Try

                ' Only FILE entries are matched. Exit For stops at the first matching entry, so if
                ' a name is requested twice, only its first slot gets the index and the duplicate
                ' is skipped.
                If FileTypeTmp = Cls_CCALSRPT.IF_GetFileList_Type.FILE Then
                    'ファイルなら
                    For Idx_MeterInfo = 0 To Ary_MeterInfo.Length - 1
                        'メーター情報配列数分
                        If Ary_MeterInfo(Idx_MeterInfo).FileName = FileNameTmp Then
                            'ファイル名が一致したら
                            Ary_MeterInfo(Idx_MeterInfo).Idx = Idx_FileInfo
                            Ary_MeterInfo(Idx_MeterInfo).Size = SizeTmp
                            Ary_MeterInfo(Idx_MeterInfo).UpdateTime = UpdateTimeTmp
                            Exit For
                        End If

                    Next
                End If
            Next

            ' CreateDirectory also creates any missing parent folders.
            If Not My.Computer.FileSystem.DirectoryExists(Str_DownloadFolder) Then
                'ダウンロード先のフォルダが無かったら
                Call System.IO.Directory.CreateDirectory(Str_DownloadFolder) 'フォルダを作成
            End If

            ' Reached only when every meter call ended normally.
            Enm_Sts = NewSts.OK  'OK
            Exit Try    '初期化終了

        Catch Ex As Exception

        End Try

        'エラーなら
        If Enm_Sts <> NewSts.OK Then
            ' On failure the session is closed here, since no worker will run to reach
            ' FormClosing's cleanup.
            Call CommunicateEnd()        '通信終了
            MessageBox.Show(My.Resources.DownloadnInitError, Str_AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)   'ダウンロード機能初期化エラー
        End If

    End Sub

    Private Sub Bgw_Download_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Bgw_Download.DoWork
        'ダウンロード処理

        '変数定義
        Dim FileTmp As System.IO.FileStream = Nothing           '書き込み中のファイル
        Dim BinaryWriterTmp As System.IO.BinaryWriter = Nothing 'ファイルの書き込み処理
        Dim FilePath As String = ""                             '書き込み中のファイルのパス
        Dim GetData(-1) As Byte                                 '取得したデータ
        Dim UpdateTime As Date                                  '更新日時
        Dim Size As Integer                                     '全体サイズ
        Dim GetDataSize As Integer                              '取得したデータサイズ

        Dim IdxTmp As Integer                                   '一時使用のためのインデックス
        Dim IdxTmp2 As Integer                                  '一時使用のためのインデックス
        Dim PrgOneValue As Integer                              'プログレスバー値

        Try

            Enm_DownloadSts = DownloadSts.[ERR]         '失敗
            ' Blocks closing until the cleanup at the end of this method resets it.
            Flg_Close = False                           'クローズNG
            Int_PrgOneValue = ProgressException.FILE_NAME_DISP  'プログレスバー1の前回値

            'ダウンロード処理
            For Idx_MeterInfo = 0 To Ary_MeterInfo.Length - 1
                'メーター情報配列数分

                If Bgw_Download.CancellationPending Then
                    '中止が要求されていたら
                    e.Cancel = True                     '中止
                    Enm_DownloadSts = DownloadSts.CANCEL   '中止
                    Exit Try
                End If

                Size = Ary_MeterInfo(Idx_MeterInfo).Size  'ファイルサイズを取得
                UpdateTime = Ary_MeterInfo(Idx_MeterInfo).UpdateTime  '更新日時を取得

                ' Invoke blocks until DispFileName has read the current index and reset Prg_One.
                Call Me.Invoke(New DispFileNameDelegate(AddressOf Me.DispFileName)) 'ファイル名を表示
                IdxTmp = Ary_MeterInfo(Idx_MeterInfo).Idx   'インデックスを取得
                If IdxTmp >= 0 Then
                    'インデックスが正常なら
                    FilePath = Str_DownloadFolder & System.IO.Path.DirectorySeparatorChar & Ary_MeterInfo(Idx_MeterInfo).FileName '書き込み中のファイルのパスを生成
                    If My.Computer.FileSystem.FileExists(FilePath) Then
                        '既にファイルが存在していたら
                        Call Me.Invoke(New UpdateConfirmDelegate(AddressOf Me.UpdateConfirm))    '上書き確認
                        If Not Flg_Update Then
                            '上書きしないなら
                            Continue For        '次のファイルへ
                        End If
                    End If

                    ' FileMode.Create truncates an existing file, so this runs only after the
                    ' overwrite question has been answered Yes.
                    FileTmp = New System.IO.FileStream(FilePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)                 '書き込み中のファイルを作成
                    BinaryWriterTmp = New System.IO.BinaryWriter(FileTmp)   '書き込み中のファイルに書き込み
                    ' Byte offset within the meter file; it advances by each chunk's length.
                    IdxTmp2 = 0
                    Do

                        Call Obj_Meter.IF_CMD_GetFile(IdxTmp, IdxTmp2, GetData, True)    'ファイル取得
                        ' A failed read is recorded as CANCEL, not ERR, and the open file is
                        ' deleted by the cleanup below.
                        If Not Obj_Meter.IsIF_CMD_NormalEnd Then
                            e.Cancel = True                     '中止
                            Enm_DownloadSts = DownloadSts.CANCEL   '中止
                            Exit Try
                        End If

                        GetDataSize = GetData.Length        '取得したデータサイズ
                        ' An empty chunk ends a zero-size file normally; for any other size the
                        ' download aborts with ERR. This also keeps the division at 281 from using
                        ' a Size of 0.
                        If GetDataSize <= 0 Then
                            'データが無かったなら
                            If Size = 0 Then Exit Do
                            Exit Try
                        End If

                        ' A chunk that would run past the listed size aborts with ERR, and the
                        ' partial file is deleted.
                        If IdxTmp2 + GetDataSize > Size Then
                            '次のデータを取得したら全体サイズを超えるなら
                            Exit Try    '何かおかしい
                        End If

                        BinaryWriterTmp.Write(GetData)  '取得したデータを書き込み

                        ' Example: offset 2048 plus a 1024-byte chunk of a 4096-byte file gives
                        ' 3072 / 4096 × 100 = 75. The value is clamped so it stays inside
                        ' Prg_One's 0–100 range.
                        PrgOneValue = CInt((IdxTmp2 + GetDataSize) / Size * 100)    'プログレスバー値を設定
                        If PrgOneValue < 0 Then
                            PrgOneValue = 0
                        ElseIf PrgOneValue > 100 Then
                            PrgOneValue = 100
                        End If
                        If PrgOneValue <> Int_PrgOneValue Then
                            'プログレスバー値が前回から変わったなら
                            Int_PrgOneValue = PrgOneValue                                   '今回の値を保存
                            Bgw_Download.ReportProgress(PrgOneValue)    'プログレスバー１を更新
                        End If

                        ' The file is complete only when the bytes received exactly equal the
                        ' listed size.
                        If IdxTmp2 + GetDataSize = Size Then
                            '今のデータで終端に到達したなら
                            Exit Do
                        Else
                            'データがまだあったら
                            IdxTmp2 = IdxTmp2 + GetDataSize     '次の読み込み位置を決定
                            ' The read itself succeeded, but if CMD_Sts is not OK the label is
                            ' prefixed with "*", e.g. "*2,048 / 4,096 byte".
                            If Obj_Meter.CMD_Sts = Cls_CCALSRPT.IF_CMD_STS.OK Then
                                'データ読み込み中に通信エラーが発生していなければ
                                Prv_DispDownloadSize = IdxTmp2.ToString("#,##0") & " / " & Size.ToString("#,##0") & " byte"    'ダウンロードサイズを表示
                            Else
                                '通信エラーが発生していたなら
                                Prv_DispDownloadSize = "*" & IdxTmp2.ToString("#,##0") & " / " & Size.ToString("#,##0") & " byte"    'ダウンロードサイズを表示
                            End If
                            Call Me.Invoke(New DispDownLoadSizeDelegate(AddressOf Me.DispDownLoadSize)) 'ダウンロードサイズを表示
                        End If
                    Loop While 1 = 1

                    '書き込み中のファイルを閉じる
                    BinaryWriterTmp.Close()
                    ' Cleared so the cleanup below does not mistake a finished file for a partial
                    ' one and delete it.
                    BinaryWriterTmp = Nothing
                    FileTmp.Close()
                    FileTmp = Nothing
                    ' All three timestamps are set to the meter's listed update time.
                    System.IO.File.SetCreationTime(FilePath, UpdateTime)    'ファイルの作成日時を書き換え
                    System.IO.File.SetLastWriteTime(FilePath, UpdateTime)   'ファイルの更新日時を書き換え
                    System.IO.File.SetLastAccessTime(FilePath, UpdateTime)  'ファイルの最終アクセス日時を書き換え
                End If
            Next

            '完了
            Enm_DownloadSts = DownloadSts.OK  '成功

        Catch Ex As Exception

        End Try


        ' A non-null stream here means the loop left in the middle of a file, so the partial file
        ' is closed and deleted.
        Try

            If FileTmp IsNot Nothing Then
                '書き込み中のファイルがあったら
                FileTmp.Close()
                My.Computer.FileSystem.DeleteFile(FilePath)
            End If

            If BinaryWriterTmp IsNot Nothing Then
                BinaryWriterTmp.Close()
            End If


        Catch Ex As Exception

        End Try

        ' Runs on every path out of the worker, so the completion handler's Close is allowed.
        Flg_Close = True                            'クローズOK

    End Sub

    Private Sub DispFileName()
        'ファイル名を表示

        Lbl_FileName.Text = Ary_MeterInfo(Idx_MeterInfo).FileName   'ファイル名を表示
        Prg_All.Value = Idx_MeterInfo                               'プログレスバー0を更新
        ' Resets the previous value together with the bar, so the next file's first changed
        ' percentage is reported.
        Int_PrgOneValue = 0
        Prg_One.Value = 0                                           'プログレスバー１を初期化

    End Sub

    Private Sub UpdateConfirm()

        ' Only Yes allows overwriting; any other answer makes the worker skip the file.
        If MessageBox.Show(My.Resources.UpdateConfirm, Str_AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
            'はいなら
            Flg_Update = True
        Else
            'いいえなら
            Flg_Update = False
        End If

    End Sub

    Private Sub DispDownLoadSize()
        'ダウンロードサイズを表示

        Lbl_DownloadSize.Text = Prv_DispDownloadSize

    End Sub

    Private Sub Bgw_Download_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Bgw_Download.RunWorkerCompleted

        If Not e.Error Is Nothing Then
            'エラーなら

        ElseIf e.Cancelled Then
        End If

        ' Closing always goes through FormClosing, which now sees Flg_Close True and sets
        ' DialogResult.
        Call Close()       'クローズ

    End Sub

    Private Sub Bgw_Download_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles Bgw_Download.ProgressChanged
        ' The worker sends only clamped values from 0 to 100.
        Prg_One.Value = e.ProgressPercentage 'プログレスバー１を更新

    End Sub

    ''' <summary>
    ''' CancellationPending is checked only before each file, so an ongoing file stops only when
    ''' IF_CMD_GetFile reports failure.
    ''' </summary>
    Private Sub DownloadStop()
        'ダウンロード停止
        Call Obj_Meter.IF_ReceiveStop()
        Call Bgw_Download.CancelAsync()
    End Sub

End Class
