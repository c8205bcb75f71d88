' Copies a pair of measurement data files, each into a new folder named by a user-entered tag, and
' writes an edited header text beside each copy. On load the tag box is filled from the current
' date and time. Each label shows its target folder name: the tag followed by the source file's
' parent folder name, refreshed on every tag edit. The OK button validates the tag, builds targets
' under Com6315.Env.Path.PcData, asks before overwriting and runs Fnc_Exec_Copy, which reads the
' label texts back as folder names. Each header names the other file's serial number, and a failed
' step deletes the target files and tries to remove their folders.
Imports System.IO
Imports CyteVik.Mod_MCALKEWC

Public Class Frm_FSDLITAG

#Region "データメンバー定義"

    '** データメンバー宣言（必要なら）**

    Protected Prv_DataFile1 As Cls_CSALDATF     'プロパティ用変数
    Protected Prv_DataFile2 As Cls_CSALDATF     'プロパティ用変数
    '** デフォルト値をもたないプロパティ用データメンバー（必要なら）**
    Protected _IniFileName As String
    Protected _IniFileNamePart As String

#End Region

#Region "プロパティ設定（必要なら）"

    ''' <summary>
    ''' Source of the first copy; its header timing (INTERVAL, START_TIME, STOP_TIME) is also pushed
    ''' into the second file's header.
    ''' </summary>
    Public Property DataFile1() As Cls_CSALDATF
        Get
            Return Prv_DataFile1
        End Get
        Set(ByVal Value As Cls_CSALDATF)
            Prv_DataFile1 = Value
        End Set
    End Property

    Public Property DataFile2() As Cls_CSALDATF
        Get
            Return Prv_DataFile2
        End Get
        Set(ByVal Value As Cls_CSALDATF)
            Prv_DataFile2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Name for the header file written beside the first data file's copy, which holds DataFile1's
    ''' edited header text.
    ''' </summary>
    Public Property IniFileName() As String
        Get
            Return _IniFileName
        End Get
        Set(ByVal Value As String)
            _IniFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Name for the header file written beside the second data file's copy, which holds DataFile2's
    ''' edited header text.
    ''' </summary>
    Public Property IniFileNamePart() As String
        Get
            Return _IniFileNamePart
        End Get
        Set(ByVal Value As String)
            _IniFileNamePart = Value
        End Set
    End Property

#End Region

#Region "フォームロード／イベント処理（共通）"

    Private Sub Frm_FSDLSINT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ファイル名初期設定（日付をつける）
        Txt_FileTag.Text = ValidFileName(Now.ToShortDateString & "_" & Now.ToLongTimeString, "_") & "-"
        Txt_FileTag.SelectAll()
        Me.ActiveControl = Txt_FileTag


        'データファイル名の表示
        Fnc_DisplayFilename()

        ' The handler is attached only after the explicit Fnc_DisplayFilename call, so setting the
        ' default text above does not refresh the labels a second time.
        AddHandler Txt_FileTag.TextChanged, AddressOf Txt_Tag_TextChanged

    End Sub

#End Region

#Region "画面操作（固有）"


    ''' <summary>
    ''' Validates the tag, prepares the two target folders, confirms overwriting, then copies; the
    ''' form closes with OK only when every copy step succeeds.
    ''' </summary>
    Private Sub Btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ok.Click
        Dim Wrk_Ng As Boolean = False
        Dim Wrk_Stop As Boolean = False
        Dim Wrk_FileTag As String
        Dim Wrk_Msg As String = ""
        Dim Wrk_Msg1 As String = ""
        Dim Wrk_Df1 As String = ""
        Dim Wrk_Df2 As String = ""
        Dim Wrk_Df11 As String = ""
        Dim Wrk_Df21 As String = ""
        Dim Wrk_Res As DialogResult


        Wrk_FileTag = Trim(Txt_FileTag.Text)
        If Wrk_FileTag = "" Then
            Wrk_Ng = True
            Wrk_Msg = My.Resources.InputMsg
            Me.ActiveControl = Txt_FileTag
        Else
            ' The tag is accepted only if ValidFileName returns it unchanged; any text it would
            ' alter is reported as a file-name error instead of being silently corrected.
            Wrk_FileTag = ValidFileName(Wrk_FileTag, "_")
            If Wrk_FileTag <> Trim(Txt_FileTag.Text) Then
                Wrk_Ng = True
                Wrk_Msg = My.Resources.FileNameError
                Me.ActiveControl = Txt_FileTag
            End If
        End If

        If Not Wrk_Ng Then
            ' The target parent is the name of the source file's grandparent folder. For example,
            ' D:\Meas\Site\Run01\a.dat with tag "T-" gives Site, and the target folder is
            ' PcData\Site\T-Run01, taking T-Run01 from the label.
            Wrk_Df11 = Path.GetDirectoryName(Path.GetDirectoryName(Prv_DataFile1.FileName))
            Wrk_Df11 = Wrk_Df11.Substring(Wrk_Df11.LastIndexOf(Path.DirectorySeparatorChar) + 1, Wrk_Df11.Length - (Wrk_Df11.LastIndexOf(Path.DirectorySeparatorChar) + 1))
            Wrk_Df1 = Com6315.Env.Path.PcData & Path.DirectorySeparatorChar & Wrk_Df11 & Path.DirectorySeparatorChar & Lbl_DataFile1.Text

            Wrk_Df21 = Path.GetDirectoryName(Path.GetDirectoryName(Prv_DataFile2.FileName))
            Wrk_Df21 = Wrk_Df21.Substring(Wrk_Df21.LastIndexOf(Path.DirectorySeparatorChar) + 1, Wrk_Df21.Length - (Wrk_Df21.LastIndexOf(Path.DirectorySeparatorChar) + 1))
            Wrk_Df2 = Com6315.Env.Path.PcData & Path.DirectorySeparatorChar & Wrk_Df21 & Path.DirectorySeparatorChar & Lbl_DataFile2.Text

            ' The folders are created here, before the overwrite question, so they remain even
            ' when the user cancels.
            If Not Directory.Exists(Wrk_Df1) Then
                Directory.CreateDirectory(Wrk_Df1)
            End If

            If Not Directory.Exists(Wrk_Df2) Then
                Directory.CreateDirectory(Wrk_Df2)
            End If

            ' These four paths are the same ones Fnc_Exec_Copy builds, so the existence check
            ' covers exactly the files it will overwrite.
            Dim Wrk_Filename1 As String = Wrk_Df1 & Path.DirectorySeparatorChar & Path.GetFileName(Prv_DataFile1.FileName)
            Dim Wrk_Filename2 As String = Wrk_Df2 & Path.DirectorySeparatorChar & Path.GetFileName(Prv_DataFile2.FileName)
            Dim Wrk_IniFilename1 As String = Wrk_Df1 & Path.DirectorySeparatorChar & Path.GetFileName(IniFileName)
            Dim Wrk_IniFilename2 As String = Wrk_Df2 & Path.DirectorySeparatorChar & Path.GetFileName(IniFileNamePart)

            ' Wrk_Msg1 gathers the paths that already exist; only whether it is non-empty is used,
            ' to decide on the confirmation prompt.
            If IO.File.Exists(Wrk_Filename1) Then
                Wrk_Msg1 &= Wrk_Filename1 & Environment.NewLine
            End If
            If IO.File.Exists(Wrk_Filename2) Then
                Wrk_Msg1 &= Wrk_Filename2 & Environment.NewLine
            End If
            If IO.File.Exists(Wrk_IniFilename1) Then
                Wrk_Msg1 &= Wrk_IniFilename1 & Environment.NewLine
            End If
            If IO.File.Exists(Wrk_IniFilename2) Then
                Wrk_Msg1 &= Wrk_IniFilename2 & Environment.NewLine
            End If
            If Wrk_Msg1 <> "" Then
                Wrk_Res = MessageBox.Show(My.Resources.FileUpdateMsg, My.Resources.AppName, _
                                                      MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If Wrk_Res <> Windows.Forms.DialogResult.OK Then
                    Wrk_Stop = True
                End If

            End If
        End If

        If Not Wrk_Stop Then

            If Not Wrk_Ng Then
                ' The form is disabled during the copy so the buttons and tag cannot change;
                ' Fnc_Exec_Copy reads the label texts while it runs.
                Me.Enabled = False
                Try
                    If Not Fnc_Exec_Copy() Then
                        Wrk_Ng = True
                        Wrk_Msg = My.Resources.MakeCopyFileNgMsg
                        Me.ActiveControl = Txt_FileTag
                    End If
                Catch ex As Exception
                    Wrk_Ng = True
                    Wrk_Msg = My.Resources.MakeCopyFileNgMsg
                    Me.ActiveControl = Txt_FileTag
                End Try
                Me.Enabled = True
            End If

            If Not Wrk_Ng Then
                MessageBox.Show(My.Resources.MakeCopyFileOkMsg, My.Resources.AppName, _
                                                  MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                MessageBox.Show(Wrk_Msg, My.Resources.AppName, _
                                   MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' DialogResult None keeps the dialog open after the warning, so the user can edit
                ' the tag and retry.
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes without copying; the folders are never created on this path, because creation happens
    ''' only inside Btn_Ok_Click.
    ''' </summary>
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Txt_Tag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'データファイル名の表示
        Fnc_DisplayFilename()

    End Sub

    ''' <summary>
    ''' Each label gets the tag plus the name of the folder that directly contains the data file. If
    ''' that folder path has no separator, LastIndexOf returns -1 and the whole string is kept.
    ''' </summary>
    Private Sub Fnc_DisplayFilename()

        Dim Wrk_DoFolder As String
        Dim Wrk_FileTag As String

        Wrk_FileTag = Trim(Txt_FileTag.Text)

        'データファイル名の表示
        Dim Wrk_Df1 As String
        Wrk_Df1 = Path.GetDirectoryName(Prv_DataFile1.FileName)
        Wrk_Df1 = Wrk_Df1.Substring(Wrk_Df1.LastIndexOf(Path.DirectorySeparatorChar) + 1, Wrk_Df1.Length - (Wrk_Df1.LastIndexOf(Path.DirectorySeparatorChar) + 1))
        Wrk_DoFolder = Wrk_FileTag & Wrk_Df1
        Lbl_DataFile1.Text = Wrk_DoFolder

        Dim Wrk_Df2 As String
        Wrk_Df2 = Path.GetDirectoryName(Prv_DataFile2.FileName)
        Wrk_Df2 = Wrk_Df2.Substring(Wrk_Df2.LastIndexOf(Path.DirectorySeparatorChar) + 1, Wrk_Df2.Length - (Wrk_Df2.LastIndexOf(Path.DirectorySeparatorChar) + 1))
        Wrk_DoFolder = Wrk_FileTag & Wrk_Df2
        Lbl_DataFile2.Text = Wrk_DoFolder

    End Sub

    ''' <summary>
    ''' Runs four steps in order, each only if the previous ones succeeded: header text for file 1,
    ''' copy of file 1, header text for file 2, copy of file 2. The target folders come from the
    ''' label texts, which must match the folders Btn_Ok_Click created.
    ''' </summary>
    Private Function Fnc_Exec_Copy() As Boolean

        Dim Wrk_Ng As Boolean = False
        Dim Wrk_SourceFile1 As Cls_CSALDATF
        Dim Wrk_data1 As Frm_FSDMMAIN.Struct_MeasureData
        Dim Wrk_CopyFilePathsm As String = ""
        Dim Wrk_CopyFilePath1 As String = ""
        Dim Wrk_CopyFilePathini As String = ""
        Dim Wrk_CopyFilePath As String = ""
        Dim Wrk_CopyFilePathsmW As String = ""
        Dim Wrk_FileTag As String

        Wrk_FileTag = Trim(Txt_FileTag.Text)

        Dim Wrk_DoFolder1 As String
        Dim Wrk_DoFolder2 As String
        ' Wrk_CopyFilePathsm and Wrk_CopyFilePath1 are the data-file copies; Wrk_CopyFilePathini
        ' and Wrk_CopyFilePath are the header files named by IniFileName and IniFileNamePart.
        Wrk_DoFolder1 = Path.GetDirectoryName(Path.GetDirectoryName(Prv_DataFile1.FileName))
        Wrk_DoFolder1 = Wrk_DoFolder1.Substring(Wrk_DoFolder1.LastIndexOf(Path.DirectorySeparatorChar) + 1, Wrk_DoFolder1.Length - (Wrk_DoFolder1.LastIndexOf(Path.DirectorySeparatorChar) + 1))

        ' コピーファイル名（すべて絶対パス）
        Wrk_CopyFilePathsm = Com6315.Env.Path.PcData & Path.DirectorySeparatorChar & Wrk_DoFolder1 & Path.DirectorySeparatorChar & Lbl_DataFile1.Text & Path.DirectorySeparatorChar & Path.GetFileName(Prv_DataFile1.FileName)
        Wrk_CopyFilePathini = Com6315.Env.Path.PcData & Path.DirectorySeparatorChar & Wrk_DoFolder1 & Path.DirectorySeparatorChar & Lbl_DataFile1.Text & Path.DirectorySeparatorChar & Path.GetFileName(IniFileName)
        Wrk_DoFolder2 = Path.GetDirectoryName(Path.GetDirectoryName(Prv_DataFile2.FileName))
        Wrk_DoFolder2 = Wrk_DoFolder2.Substring(Wrk_DoFolder2.LastIndexOf(Path.DirectorySeparatorChar) + 1, Wrk_DoFolder2.Length - (Wrk_DoFolder2.LastIndexOf(Path.DirectorySeparatorChar) + 1))
        Wrk_CopyFilePath1 = Com6315.Env.Path.PcData & Path.DirectorySeparatorChar & Wrk_DoFolder2 & Path.DirectorySeparatorChar & Lbl_DataFile2.Text & Path.DirectorySeparatorChar & Path.GetFileName(Prv_DataFile2.FileName)
        Wrk_CopyFilePath = Com6315.Env.Path.PcData & Path.DirectorySeparatorChar & Wrk_DoFolder2 & Path.DirectorySeparatorChar & Lbl_DataFile2.Text & Path.DirectorySeparatorChar & Path.GetFileName(IniFileNamePart)


        If Not Wrk_Ng Then

            ' データ本体のコピー
            Wrk_SourceFile1 = Prv_DataFile1
            Wrk_data1 = Wrk_SourceFile1.MeasureData
            With Wrk_data1.HeadInfo
                ' The first file's CONDITION is set to "REMOTE,'" followed by the second file's
                ' serial number, so the header names its partner.
                .CONDITION = "REMOTE,'" & Prv_DataFile2.MeasureData.HeadInfo.SERIAL_NUMBER
            End With
            ' Index 0 of INH_DATA and EVT_DATA is blanked and index 1 set to "'0" before the
            ' header text is generated.
            Wrk_data1.HeadInfo.INH_DATA(0) = ""
            Wrk_data1.HeadInfo.INH_DATA(1) = "'0"
            Wrk_data1.HeadInfo.EVT_DATA(0) = ""
            Wrk_data1.HeadInfo.EVT_DATA(1) = "'0"

            Wrk_CopyFilePathsmW = Wrk_data1.HeadInfo.MakeHeaderText.ToString
            ' The header text, not the measurement body, goes to the IniFileName path; the data
            ' file itself is copied next by Fnc_CopyINPFile1.
            If Not Fnc_CopyDataFile(Prv_DataFile1, Wrk_SourceFile1, Wrk_CopyFilePathini, Wrk_CopyFilePathsmW, Prg_DataFile1) Then
                Wrk_Ng = True
            End If
        End If


        If Not Wrk_Ng Then
            ' アスキーファイルのコピー
            If Not Fnc_CopyINPFile1(Wrk_CopyFilePathsm) Then
                Wrk_Ng = True
            End If
        End If

        If Not Wrk_Ng Then

            ' データ本体のコピー
            Wrk_SourceFile1 = Prv_DataFile2
            Wrk_data1 = Wrk_SourceFile1.MeasureData
            With Wrk_data1.HeadInfo
                ' The second header names the first file's serial and takes the first file's
                ' interval and start and stop times, so both headers share one time frame.
                .CONDITION = "REMOTE,'" & Prv_DataFile1.MeasureData.HeadInfo.SERIAL_NUMBER
                .INTERVAL = Prv_DataFile1.MeasureData.HeadInfo.INTERVAL
                .START_TIME = Prv_DataFile1.MeasureData.HeadInfo.START_TIME
                .STOP_TIME = Prv_DataFile1.MeasureData.HeadInfo.STOP_TIME
            End With
            Wrk_data1.HeadInfo.INH_DATA(0) = ""
            Wrk_data1.HeadInfo.INH_DATA(1) = "'0"
            Wrk_data1.HeadInfo.EVT_DATA(0) = ""
            Wrk_data1.HeadInfo.EVT_DATA(1) = "'0"

            Wrk_CopyFilePathsmW = Wrk_data1.HeadInfo.MakeHeaderText.ToString
            ' The second header text goes to the IniFileNamePart path in the second target folder.
            If Not Fnc_CopyDataFile(Prv_DataFile2, Wrk_SourceFile1, Wrk_CopyFilePath, Wrk_CopyFilePathsmW, Prg_DataFile2) Then
                Wrk_Ng = True
            End If
        End If


        If Not Wrk_Ng Then
            ' アスキーファイルのコピー
            If Not Fnc_CopyINPFile2(Wrk_CopyFilePath1) Then
                Wrk_Ng = True
            End If
        End If
        ' Both progress bars are hidden whatever the outcome; Fnc_CopyDataFile made each one
        ' visible.
        Prg_DataFile1.Visible = False
        Prg_DataFile2.Visible = False

        If Not Wrk_Ng Then
            Return True

        Else
            ' Cleanup is best effort: each delete has its own Try, so one failure does not stop
            ' the others, and their errors are ignored.
            Try
                If IO.File.Exists(Wrk_CopyFilePathsm) Then
                    IO.File.Delete(Wrk_CopyFilePathsm)
                End If
            Catch ex As Exception

            End Try

            Try
                If IO.File.Exists(Wrk_CopyFilePathini) Then
                    IO.File.Delete(Wrk_CopyFilePathini)
                End If
            Catch ex As Exception

            End Try

            Try
                ' Directory.Delete without the recursive flag removes the folder only when it is
                ' empty, which is why the files are deleted first; a folder still holding other
                ' files stays.
                If IO.Directory.Exists(System.IO.Path.GetDirectoryName(Wrk_CopyFilePathsm)) Then
                    IO.Directory.Delete(System.IO.Path.GetDirectoryName(Wrk_CopyFilePathsm))
                End If
            Catch ex As Exception

            End Try


            Try
                If IO.File.Exists(Wrk_CopyFilePath1) Then
                    IO.File.Delete(Wrk_CopyFilePath1)
                End If
            Catch ex As Exception

            End Try

            Try
                If IO.File.Exists(Wrk_CopyFilePath) Then
                    IO.File.Delete(Wrk_CopyFilePath)
                End If
            Catch ex As Exception

            End Try

            Try
                If IO.Directory.Exists(System.IO.Path.GetDirectoryName(Wrk_CopyFilePath1)) Then
                    IO.Directory.Delete(System.IO.Path.GetDirectoryName(Wrk_CopyFilePath1))
                End If
            Catch ex As Exception

            End Try

            ' 他のエラー
            Return False
        End If

    End Function

    ''' <summary>
    ''' Writes Arg_Header as the whole content of Arg_CopyFileName, creating or truncating it, and
    ''' returns False on any exception. Arg_SourceFile, Arg_CopyFile and ByteArray take no part in
    ''' the result.
    ''' </summary>
    Public Function Fnc_CopyDataFile(ByVal Arg_SourceFile As Cls_CSALDATF, ByVal Arg_CopyFile As Cls_CSALDATF, ByVal Arg_CopyFileName As String, _
                 ByVal Arg_Header As String, ByRef Arg_Prg As ProgressBar) As Boolean

        Dim ByteArray() As Byte
        Dim Wrk_Ok As Boolean = True
        ByteArray = New Byte(4095) {}

        ' Arg_Prg is shown here and hidden again by Fnc_Exec_Copy after all steps.
        Dim Wrk_Bar As New Cls_ProgressBar(Arg_Prg)
        Dim Filestream2 As FileStream = Nothing
        Try
            ' データ本体のコピー
            Arg_Prg.Visible = True

            Filestream2 = New FileStream(Arg_CopyFileName, _
                                          FileMode.Create, _
                                          FileAccess.Write)

            ' The text is encoded with Encoding.Default, the platform's default encoding, not a
            ' fixed code page.
            Dim Wrk_HeadAsciiData As Byte() = System.Text.Encoding.Default.GetBytes(Arg_Header)
            Filestream2.Write(Wrk_HeadAsciiData, 0, Wrk_HeadAsciiData.Length)
            ' The header is written in one call, so the bar jumps straight to its maximum.
            Wrk_Bar.Value = Wrk_Bar.Maximum

            Filestream2.Close()

            Filestream2.Close()
        Catch ex As Exception
            ' The stream is closed on failure too, so a partly written file is not left open
            ' before Fnc_Exec_Copy tries to delete it.
            Wrk_Ok = False
            If Filestream2 IsNot Nothing Then
                Filestream2.Close()
            End If
        End Try

        Return Wrk_Ok
    End Function

    ''' <summary>
    ''' Copies DataFile1 to Arg_CopyFile, overwriting it. File.Create is outside the Try, so its
    ''' exception goes to the caller rather than returning False.
    ''' </summary>
    Private Function Fnc_CopyINPFile1(ByVal Arg_CopyFile As String) As Boolean
        ' Arg_CopyFile = 出力コピーファイル名
        Dim Filestream2 As FileStream

        Dim Wrk_Ok As Boolean = True

        Filestream2 = File.Create(Arg_CopyFile)
        Try
            If Filestream2 IsNot Nothing Then
                ' The created stream is closed before File.Copy so the target is not held open;
                ' the second Close in Finally does no further work.
                Filestream2.Close()
                ' ファイルのコピー
                File.Copy(Path.GetDirectoryName(Prv_DataFile1.FileName) & Path.DirectorySeparatorChar & Path.GetFileName(Prv_DataFile1.FileName), Arg_CopyFile, True)

            End If
        Catch ex As Exception
            ' A failed File.Copy, such as a missing source or a locked target, is reported as
            ' False.
            Wrk_Ok = False
        Finally
            Filestream2.Close()

        End Try
        Return Wrk_Ok
    End Function

    ''' <summary>
    ''' Same as Fnc_CopyINPFile1, but copies DataFile2 into the second target folder.
    ''' </summary>
    Private Function Fnc_CopyINPFile2(ByVal Arg_CopyFile As String) As Boolean
        ' Arg_CopyFile = 出力コピーファイル名
        Dim Filestream2 As FileStream

        Dim Wrk_Ok As Boolean = True

        Filestream2 = File.Create(Arg_CopyFile)
        Try
            If Filestream2 IsNot Nothing Then
                Filestream2.Close()
                ' ファイルのコピー
                File.Copy(Path.GetDirectoryName(Prv_DataFile2.FileName) & Path.DirectorySeparatorChar & Path.GetFileName(Prv_DataFile2.FileName), Arg_CopyFile, True)

            End If
        Catch ex As Exception
            Wrk_Ok = False
        Finally
            Filestream2.Close()

        End Try
        Return Wrk_Ok
    End Function

#End Region

End Class
