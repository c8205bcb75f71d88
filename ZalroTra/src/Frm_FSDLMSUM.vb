' Shows a modal progress dialog that merges two measurement files into one summed, comma-separated
' output file. The caller sets DataFile1, DataFile2 and SumDataFileName and then shows the form.
' Load fills in the two file name labels, and Shown runs Fnc_Exec_Make. Fnc_Exec_Make builds the
' output header from DataFile1's head info and hands off to Fnc_MakeDataFile, which reads both
' files in blocks of 100 records, adds together numeric cells with the same column name and
' appends each block to the output. The Cancel button and the merge loop share the Prv_Cancel
' flag, and Shown ends the dialog with OK on success and Cancel otherwise.
Option Explicit On 
Imports CyteVik.Mod_MCALKEWC
Imports CyteVik.Mod_MCALUTIL

Public Class Frm_FSDLMSUM
    'Win API
    Declare Function GetSystemMenu _
                     Lib "user32.dll" (ByVal hwnd As IntPtr, _
                                       ByVal bRevert As Integer) As IntPtr

    Declare Function RemoveMenu _
                     Lib "user32.dll" (ByVal hMenu As IntPtr, _
                                       ByVal nPosition As Integer, _
                                       ByVal wFlags As Integer) As Integer
    Public Const SC_CLOSE As Integer = &HF060
    Public Const MF_BYCOMMAND As Integer = &H0

    ''' <summary>
    ''' Set by Btn_Cancel_Click and checked by Fnc_MakeDataFile at the start of each 100-record
    ''' block. The Application.DoEvents call in that loop is what lets the click be handled while
    ''' the merge is running.
    ''' </summary>
    Private Prv_Cancel As Boolean = False

    ''' <summary>
    ''' Both inputs must be set before the form loads: Load reads FileName from each one without a
    ''' null check, and the merge reads their head info and records.
    ''' </summary>
    Protected Prv_DataFile1 As Cls_CSALDATF
    Protected Prv_DataFile2 As Cls_CSALDATF
    ''' <summary>
    ''' Output path. The file is created or overwritten when the merge starts, and it is deleted
    ''' again if the merge fails or is cancelled.
    ''' </summary>
    Protected Prv_SumDataFileName As String


    Public Property DataFile1() As Cls_CSALDATF
        Get
            Return Prv_DataFile1
        End Get
        Set(ByVal value As Cls_CSALDATF)
            Prv_DataFile1 = value
        End Set
    End Property

    Public Property DataFile2() As Cls_CSALDATF
        Get
            Return Prv_DataFile2
        End Get
        Set(ByVal value As Cls_CSALDATF)
            Prv_DataFile2 = value
        End Set
    End Property

    Public Property SumDataFileName() As String
        Get
            Return Prv_SumDataFileName
        End Get
        Set(ByVal value As String)
            Prv_SumDataFileName = value
        End Set
    End Property
    '************************************************************************************************
    '　機能： フォームクローズ(FormClosing)
    '************************************************************************************************
    Private Sub Frm_FSDLMSUM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Frm_FSDLMSUM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim hMenu As IntPtr
        ' The close item is removed from the system menu so the dialog can only end through the
        ' merge finishing or the Cancel button. This keeps the output file from being left half
        ' written by a plain window close.
        ' Not called: user32 has no GetSystemMenu on Mono, where the call throws and Load stops.
        'hMenu = GetSystemMenu(Me.Handle, 0)
        'RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND)

        Prv_Cancel = False

        Call Fnc_DisplayFilename()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' Only raises the flag. The merge loop sees it at the next block boundary, returns False
        ' and deletes the partial output, and then Shown sets Cancel again and closes the form.
        Prv_Cancel = True
    End Sub

    Private Sub Fnc_DisplayFilename()
        Lbl_DataFile1.Text = IO.Path.GetFileName(Prv_DataFile1.FileName)
        Lbl_DataFile2.Text = IO.Path.GetFileName(Prv_DataFile2.FileName)
    End Sub

    ''' <summary>
    ''' Builds the merged header and writes the file. Returns True only when Fnc_MakeDataFile
    ''' reports success.
    ''' </summary>
    Private Function Fnc_Exec_Make() As Boolean
        Dim Wrk_Header As String
        Dim Wrk_Err As Boolean = False

        If Wrk_Err = False Then
            Dim Wrk_MeasureData As Frm_FSDMMAIN.Struct_MeasureData = Prv_DataFile1.MeasureData
            With Wrk_MeasureData.HeadInfo
                ' Identification fields from both files are joined by a comma and an apostrophe,
                ' so serials "A1" and "B2" become "A1,'B2". Settings that cannot be merged are set
                ' to "----".
                .SERIAL_NUMBER = Prv_DataFile1.MeasureData.HeadInfo.SERIAL_NUMBER & ",'" & Prv_DataFile2.MeasureData.HeadInfo.SERIAL_NUMBER
                .MAC_ADDRESS = "----"
                .ID_NUMBER = Prv_DataFile1.MeasureData.HeadInfo.ID_NUMBER & ",'" & Prv_DataFile2.MeasureData.HeadInfo.ID_NUMBER
                .CONDITION = IO.Path.GetFileName(Prv_DataFile1.FileName) & ",'" & IO.Path.GetFileName(Prv_DataFile2.FileName)
                .WIRING(0) = "----"
                .VOLT_RANGE = "----"
                .VT_RATIO = "----"
                .SENSOR_TYPE = "----"
                .CURRENT_RANGE = "----"
                .CT_RATIO = "----"
                .DEMAND_TARGET = "----"
                .DEMAND_INTERVAL = "----"
                Wrk_Header = .MakeHeaderText().ToString()
            End With
            ' The edited head info is assigned back to DataFile1's MeasureData, so after this call
            ' DataFile1 carries the combined fields instead of its own.
            Prv_DataFile1.MeasureData = Wrk_MeasureData

            If Fnc_MakeDataFile(Wrk_Header, Prg_MakeDataFile) Then
            Else
                Wrk_Err = True
            End If
        End If
        ' The progress bar is hidden whatever the outcome.
        Prg_MakeDataFile.Visible = False

        If Wrk_Err = False Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes Arg_Header first, then walks DataFile1's FileRec records in blocks of 100, reading
    ''' the same record range from both files, summing matching numeric columns and appending each
    ''' block as text. Returns False on cancel or on any exception, and in that case the output file
    ''' is deleted.
    ''' </summary>
    Public Function Fnc_MakeDataFile(ByVal Arg_Header As String, ByRef Arg_Prg As ProgressBar) As Boolean
        Dim Wrk_ReturnCd As Boolean = True
        Dim Wrk_RowCount As Integer
        Dim Wrk_ColCount As Integer
        Dim Wrk_Sum As Double
        Dim Wrk_Value As Double
        Dim Wrk_SumDataRow As DataRow
        Dim Wrk_SumResult As Boolean
        Dim Wrk_ValueResult As Boolean
        Dim Wrk_FileStream As IO.FileStream
        Dim Wrk_Body As Byte()
        Dim Wrk_MeasureCount As Integer
        Dim Wrk_PrgCount As Integer
        Dim Wrk_StartColIndex As Integer
        Dim Wrk_EndColIndex As Integer
        Dim Wrk_EndRowIndex As Integer
        Dim Wrk_EndRowIndex_2 As Integer
        Dim Wrk_Prg As Cls_ProgressBar
        Dim Wrk_DataHeader1() As String
        Dim Wrk_DataHeader2() As String
        Dim Wrk_DataTable_1 As DataTable
        Dim Wrk_DataTable_2 As DataTable
        Dim Wrk_SumDataTableSource As DataTable
        Dim Wrk_DataFileDefine As String

        Wrk_Prg = New Cls_ProgressBar(Arg_Prg)

        ReDim Wrk_DataHeader2(-1)
        ReDim Wrk_DataHeader1(-1)

        Wrk_DataTable_1 = New DataTable("GRAPH_DATA")
        Wrk_DataTable_2 = New DataTable("GRAPH_DATA")
        Wrk_SumDataTableSource = New DataTable("GRAPH_DATA")

        ' These tables receive each block from GetDataPart. Only table 1's column count sets how
        ' far the unmatched-row path reformats.
        For Ci As Integer = 0 To GraphDataName1.Length - 1
            Wrk_DataTable_1.Columns.Add(New DataColumn(GraphDataName1(Ci), GetType(String)))
        Next Ci

        For Ci As Integer = 0 To GraphDataName2.Length - 1
            Wrk_DataTable_2.Columns.Add(New DataColumn(GraphDataName2(Ci), GetType(String)))
        Next Ci

        ' INTERVAL "1" selects the 12-column layout without MAX/MIN columns, and any other value
        ' selects the 18-column layout. Wrk_DataHeader2 holds one format template at the same
        ' index as each name, so AVG_P[W] at index 3 uses "+0.000E+00" and the INTEG columns use
        ' "+0.000000E+00".
        If "1" = Prv_DataFile1.MeasureData.HeadInfo.INTERVAL Then
            Wrk_DataFileDefine = "DATE,TIME,ELAPSED TIME,AVG_P[W],AVG_S[VA],AVG_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]"
            Wrk_DataHeader1 = Wrk_DataFileDefine.Split(",")
            Wrk_DataFileDefine = "2000/01/01,00:00:00,00000:00:01,+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00"
            Wrk_DataHeader2 = Wrk_DataFileDefine.Split(",")
        Else
            Wrk_DataFileDefine = "DATE,TIME,ELAPSED TIME,AVG_P[W],MAX_P[W],MIN_P[W],AVG_S[VA],MAX_S[VA],MIN_S[VA],AVG_Q[var],MAX_Q[var],MIN_Q[var],INTEG_WP+[Wh],INTEG_WP-[Wh],INTEG_WS+[VAh],INTEG_WS-[VAh],DEM[W],DEM[VA]"
            Wrk_DataHeader1 = Wrk_DataFileDefine.Split(",")
            Wrk_DataFileDefine = "2000/01/01,00:00:00,00000:00:01,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00,+0.000000E+00"
            Wrk_DataHeader2 = Wrk_DataFileDefine.Split(",")
        End If

        Try
            'ProgressBarの表示
            Arg_Prg.Visible = True

            ' FileMode.Create overwrites any existing file at this path.
            Wrk_FileStream = New IO.FileStream(Prv_SumDataFileName, IO.FileMode.Create, IO.FileAccess.Write)

            ' The header and every data block are encoded with Encoding.Default, so the whole file
            ' uses one encoding.
            Wrk_Body = System.Text.Encoding.Default.GetBytes(Arg_Header)
            Wrk_FileStream.Write(Wrk_Body, 0, Wrk_Body.Length)

            Try
                Wrk_MeasureCount = 0
                Wrk_PrgCount = Prv_DataFile1.FileRec
                Wrk_Prg.Minimum = 0
                Wrk_Prg.Maximum = Wrk_PrgCount
                Wrk_Prg.Value = 0

                ' Example: FileRec 250 gives passes at records 0, 100 and 200, and the loop stops
                ' when the count reaches 300.
                While (Wrk_MeasureCount < Wrk_PrgCount)
                    If Prv_Cancel = True Then
                        Wrk_ReturnCd = False
                        Exit While
                    End If

                    Wrk_Prg.Value = Wrk_Prg.Value + 100
                    Application.DoEvents()

                    Call Prv_DataFile1.GetDataPart(Wrk_MeasureCount, 100, Wrk_DataTable_1, False, 0)
                    Call Prv_DataFile2.GetDataPart(Wrk_MeasureCount, 100, Wrk_DataTable_2, False, 0)

                    ' Columns 0 to 2 are DATE, TIME and ELAPSED TIME in both layouts, so
                    ' reformatting of unmatched rows starts at column 3.
                    Wrk_StartColIndex = 3
                    Wrk_EndColIndex = Wrk_DataTable_1.Columns.Count - 1

                    Wrk_EndRowIndex = Wrk_DataTable_1.Rows.Count - 1

                    ' Rows are cleared on each pass so that only the current block is written.
                    ' Columns are added on the first pass only, because the Contains check skips
                    ' them afterwards.
                    Wrk_SumDataTableSource.Rows.Clear()

                    '各データに、統合データを追加

                    For Each HeadName As String In Wrk_DataHeader1
                        If ((String.IsNullOrEmpty(HeadName)) = False) AndAlso (Wrk_SumDataTableSource.Columns.Contains(HeadName) = False) Then
                            Wrk_SumDataTableSource.Columns.Add(HeadName)
                        End If
                    Next

                    Dim Wrk_RuntStr As String
                    Dim Wrk_Str1 As String
                    Dim Wrk_Str2 As String
                    Dim Wrk_Index As Integer
                    '各レコードごとに統合データの計算を行う	
                    For Wrk_RowCount = 0 To Wrk_EndRowIndex
                        ' One output row is made for each row of table 1. Any rows that table 2
                        ' has beyond that count are never read.
                        Wrk_SumDataRow = Wrk_SumDataTableSource.NewRow()


                        '最初の統合データを入れる前に、すべてあるデータをそのまま入れてしまう
                        For Each HeadName As String In Wrk_DataHeader1
                            ' This copies file 1's values into the new row. A header name that
                            ' table 1 lacks leaves the cell empty, and it later reads as an empty
                            ' string.
                            If ((String.IsNullOrEmpty(HeadName)) = False) And (Wrk_DataTable_1.Columns.Contains(HeadName) = True) Then
                                Wrk_SumDataRow(HeadName) = Wrk_DataTable_1.Rows(Wrk_RowCount)(HeadName)
                            End If
                        Next
                        Wrk_SumDataTableSource.Rows.Add(Wrk_SumDataRow)
                    Next

                    Wrk_EndRowIndex_2 = Wrk_DataTable_2.Rows.Count - 1

                    ' Rows that have a counterpart in table 2 are summed column by column. Rows
                    ' past table 2's last row only have file 1's numbers reformatted.
                    For Wrk_RowCount = 0 To Wrk_EndRowIndex

                        '計測データ数より処理対象の統合データの個数が少なければ
                        If (Wrk_RowCount <= Wrk_EndRowIndex_2) Then
                            '2つのデータで同じヘッダを持つものは、先に処理する
                            '同じでない場合は、上で既にデータがコピーされている
                            For Each HeadName As String In Wrk_DataHeader1
                                '書き込み対象のコラムの場合
                                If ((String.IsNullOrEmpty(HeadName)) = False) Then
                                    ' At this point the cell still holds file 1's value, copied in
                                    ' the loop above.
                                    Wrk_Str1 = Wrk_SumDataTableSource.Rows(Wrk_RowCount)(HeadName).ToString
                                    Wrk_ValueResult = Utl_TryParseDouble(Wrk_Str1, Wrk_Value)
                                    If (Wrk_DataTable_2.Columns.Contains(HeadName) = True) Then
                                        Wrk_Str2 = Wrk_DataTable_2.Rows(Wrk_RowCount)(HeadName).ToString
                                        Wrk_SumResult = Utl_TryParseDouble(Wrk_Str2, Wrk_Sum)
                                    Else
                                        Wrk_SumResult = False
                                    End If
                                    ' The template is looked up by the header's position in
                                    ' Wrk_DataHeader1, because the two arrays are parallel.
                                    Wrk_Index = System.Array.IndexOf(Wrk_DataHeader1, HeadName)
                                    Wrk_RuntStr = Wrk_DataHeader2(Wrk_Index)
                                    ' Example: file 1 "+1.000E+00" and file 2 "+2.500E+00" give
                                    ' 3.5, formatted with the column's template. If only one side
                                    ' parses, that side is written alone, and if neither parses
                                    ' the cell keeps file 1's copied text.
                                    If ((Wrk_ValueResult = True) And (Wrk_SumResult = True)) Then
                                        Wrk_SumDataTableSource.Rows(Wrk_RowCount)(HeadName) = FormatMeasureNumber(Wrk_Value + Wrk_Sum, Wrk_RuntStr)
                                    ElseIf ((Wrk_ValueResult = True) And (Wrk_SumResult = False)) Then
                                        Wrk_SumDataTableSource.Rows(Wrk_RowCount)(HeadName) = FormatMeasureNumber(Wrk_Value, Wrk_RuntStr)
                                    ElseIf ((Wrk_ValueResult = False) And (Wrk_SumResult = True)) Then
                                        Wrk_SumDataTableSource.Rows(Wrk_RowCount)(HeadName) = FormatMeasureNumber(Wrk_Sum, Wrk_RuntStr)
                                    End If
                                End If
                            Next
                        Else
                            '追加したデータより計測データがない時は、全部処理する
                            For Wrk_ColCount = Wrk_StartColIndex To Wrk_EndColIndex
                                If (Utl_TryParseDouble(Wrk_SumDataTableSource.Rows(Wrk_RowCount)(Wrk_ColCount).ToString, Wrk_Value) = True) Then
                                    ' The value is formatted by column position, which relies on
                                    ' the sum table's columns following Wrk_DataHeader1's order.
                                    Wrk_SumDataTableSource.Rows(Wrk_RowCount)(Wrk_ColCount) = FormatMeasureNumber(Wrk_Value, Wrk_DataHeader2(Wrk_ColCount))
                                End If
                            Next
                        End If
                    Next

                    Dim Wrk_StrBuilder As Text.StringBuilder
                    Wrk_StrBuilder = New Text.StringBuilder
                    For Wrk_RowCount = 0 To Wrk_EndRowIndex
                        For Wrk_ColCount = 0 To Wrk_SumDataTableSource.Columns.Count - 1
                            ' Every cell, including the last, is followed by a comma, so each line
                            ' ends in a trailing comma. Columns appear in Wrk_DataHeader1 order.
                            Wrk_StrBuilder.Append(Wrk_SumDataTableSource.Rows(Wrk_RowCount)(Wrk_ColCount).ToString & ",")
                        Next
                        Wrk_StrBuilder.AppendLine()
                    Next

                    Wrk_Body = System.Text.Encoding.Default.GetBytes(Wrk_StrBuilder.ToString)
                    Wrk_FileStream.Write(Wrk_Body, 0, Wrk_Body.Length)

                    Wrk_MeasureCount = Wrk_MeasureCount + 100
                End While
                ' This line is also reached after a cancel, because Exit While lands here.
                Wrk_Prg.Value = Wrk_Prg.Maximum

            Catch ex As Exception
                Wrk_ReturnCd = False
            End Try
            ' Closes the file whether the block loop finished or its inner Catch took an error, so
            ' the delete below works on a closed file.
            Wrk_FileStream.Close()

        Catch ex As Exception
            Wrk_ReturnCd = False
            ' Wrk_FileStream is still Nothing when opening the file itself failed.
            If Wrk_FileStream IsNot Nothing Then Wrk_FileStream.Close()
        End Try

        If Wrk_ReturnCd = True Then
            Return True
        Else
            Try
                ' Removes the partial output after a cancel or an error. A failed delete is
                ' swallowed, so False is still returned.
                If My.Computer.FileSystem.FileExists(Prv_SumDataFileName) Then
                    My.Computer.FileSystem.DeleteFile(Prv_SumDataFileName)
                End If
            Catch ex As Exception

            End Try
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs after the form is first displayed, so the merge starts with the dialog and its labels
    ''' already visible. The dialog result tells the caller whether the merge succeeded.
    ''' </summary>
    Private Sub Frm_FSDLMSUM_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If Fnc_Exec_Make() = True Then
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
            Close()
        End If
    End Sub
End Class
