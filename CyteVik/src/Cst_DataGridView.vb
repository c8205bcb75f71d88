''' <summary>
''' Extends the grid with checkbox handling, custom display text and custom sorting, all keyed on
''' the name of each column's cell type. CellFormatting turns byte counts in file-size columns into
''' KB text and shows dates as strings. SortCompare orders checkbox, file-size and date columns by
''' their converted values. A cell click toggles checkbox cells, then checks the checked count
''' against MaxCheckCount and raises ExEventCheckChanged. SetAllCheck writes one value down a
''' checkbox column without going through the click path, so it neither enforces the limit nor
''' raises the event.
''' </summary>
Public Class Cst_DataGridView
    Inherits DataGridView

    ''' <summary>
    ''' When True and the grid uses FullRowSelect, clicking any non-checkbox cell toggles every
    ''' visible checkbox cell in that row; when False, only a click on the checkbox cell itself
    ''' toggles it.
    ''' </summary>
    Protected Flg_AutoCheck As Boolean = True
    ''' <summary>
    ''' 自動チェック機能をON:セルクリックでチェック状態も変更する 
    ''' OFF、行選択の場合であってもチェックボックスのクリックによるチェック状態のみ変化する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <ComponentModel.DefaultValue(True)> _
    Public Property AutoCheck() As Boolean
        Get
            Return Flg_AutoCheck
        End Get
        Set(ByVal value As Boolean)
            Flg_AutoCheck = value
        End Set
    End Property
    ''' <summary>
    ''' Upper limit on checked boxes, enforced after each click; 0 or any negative value turns the
    ''' limit off, because the check runs only when this is above 0.
    ''' </summary>
    Protected Prv_MaxCheckCount As Integer = 0
    <ComponentModel.DefaultValue(0)> _
    Public Property MaxCheckCount() As Integer
        Get
            Return Prv_MaxCheckCount
        End Get
        Set(ByVal value As Integer)
            Prv_MaxCheckCount = value
        End Set
    End Property
    ''' <summary>
    ''' Raised after a click has toggled at least one checkbox; row is the clicked row index.
    ''' </summary>
    Public Event ExEventCheckChanged(ByVal sender As Object, ByVal e As EventArgs, ByVal row As Integer)

    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' セルの表示文字列を変更する関数
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub Cst_DataGridView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles Me.CellFormatting
        Dim prv_tmp As String
        ' Cases match the cell type's Name string, so a cell class with another name, even a
        ' subclass, gets default formatting.
        Select Case CType(sender, DataGridView).Columns(e.ColumnIndex).CellType.Name
            Case "DataGridViewFileSizeCell"
                Dim value As Object = e.Value
                ' Only Long values and numeric strings are read; any other type, or a string that
                ' Long.Parse rejects, leaves the size at 0.
                Dim dblSize As Long = 0
                Try
                    If TypeOf value Is Long Then
                        dblSize = CType(value, Long)
                    ElseIf TypeOf value Is String Then
                        dblSize = Long.Parse(value)
                    End If
                Catch ex As Exception
                    dblSize = 0
                End Try

                Dim tmp As String = ""
                ' Sizes of 1024 and up are divided as floating point and rounded to whole KB with
                ' group separators, so 2097152 shows as 2,048 KB. Sizes from 1 to 1023 show as 1
                ' KB, so a non-empty file never reads 0, and 0 or a negative size shows 0 KB.
                If dblSize >= 1024 Then
                    tmp = (dblSize / 1024).ToString("N0") & " KB"
                ElseIf dblSize > 0 Then
                    tmp = "1 KB"
                Else
                    tmp = "0 KB"
                End If
                prv_tmp = tmp
                e.Value = prv_tmp
                e.FormattingApplied = True
            Case "DataGridViewDateTimeCell"
                Dim value As Object = e.Value
                prv_tmp = ""
                Try
                    ' A value that CDate cannot convert shows as an empty cell.
                    prv_tmp = CDate(value).ToString
                Catch ex As Exception
                    prv_tmp = ""
                End Try


                e.Value = prv_tmp
                e.FormattingApplied = True
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Sorts checkbox, file-size and date columns by their converted values, so sizes 900 and 10000
    ''' compare as numbers. If either value fails to convert, the pair counts as equal. Other
    ''' columns leave Handled False and use the grid's own comparison.
    ''' </summary>
    Protected Overridable Sub Cst_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles Me.SortCompare

        Dim tmp As Integer
        Select Case e.Column.CellType.Name
            Case "DataGridViewCheckBoxCell"
                Try
                    tmp = CBool(e.CellValue1).CompareTo(CBool(e.CellValue2))
                Catch ex As Exception
                    tmp = 0
                End Try
                e.SortResult = tmp
                e.Handled = True
            Case "DataGridViewFileSizeCell"
                Try
                    tmp = CLng(e.CellValue1).CompareTo(CLng(e.CellValue2))
                Catch ex As Exception
                    tmp = 0
                End Try
                e.SortResult = tmp
                e.Handled = True
            Case "DataGridViewDateTimeCell"
                Try
                    tmp = CDate(e.CellValue1).CompareTo(CDate(e.CellValue2))
                Catch ex As Exception
                    tmp = 0
                End Try
                e.SortResult = tmp
                e.Handled = True
            Case Else
        End Select


    End Sub
    Protected Overridable Sub Cst_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellClick
        ' This local counts checked boxes and hides the MaxCheckCount property inside this method;
        ' the limit itself is read from Prv_MaxCheckCount.
        Dim MaxCheckCount As Integer
        Dim ChangeFlg As Boolean = False
        Dim ColumnCount As Integer
        Dim RowCount As Integer
        With CType(sender, Cst_DataGridView)
            Dim col As Integer = e.ColumnIndex
            Dim row As Integer = e.RowIndex
            Dim tmpDataGridView As Cst_DataGridView = CType(sender, Cst_DataGridView)
            ' A row-header click has column index -1, so it maps to an empty name and falls into
            ' Case Else.
            Select Case If(col >= 0, .Columns(col).CellType.Name, "")
                Case "DataGridViewCheckBoxCell"
                    If row >= 0 And col >= 0 Then
                        Dim cell As DataGridViewCell = .Rows(row).Cells(col)
                        Try
                            ' CBool of an empty value gives False, so an unset box becomes
                            ' checked; a value that CBool cannot read resets the box to False.
                            cell.Value = Not CBool(cell.Value)
                        Catch ex As Exception
                            cell.Value = False
                        End Try
                        ChangeFlg = True
                        cell = Nothing
                    End If

                Case Else
                    ' Reached only for clicks outside checkbox columns; hidden checkbox columns
                    ' keep their values.
                    If SelectionMode = DataGridViewSelectionMode.FullRowSelect And Flg_AutoCheck = True Then
                        If col >= 0 And row >= 0 Then
                            For ColumnCount = 0 To tmpDataGridView.ColumnCount - 1
                                Select Case tmpDataGridView.Columns(ColumnCount).CellType.Name
                                    Case "DataGridViewCheckBoxCell"
                                        If tmpDataGridView.Columns(ColumnCount).Visible = True Then
                                            Dim cell As DataGridViewCell = tmpDataGridView.Rows(row).Cells(ColumnCount)
                                            Try
                                                cell.Value = Not CBool(cell.Value)
                                            Catch ex As Exception
                                                cell.Value = False
                                            End Try
                                            ChangeFlg = True
                                            cell = Nothing
                                        End If
                                End Select
                            Next

                        Else

                        End If
                    Else

                    End If
            End Select
            ' Counts checked cells in the first visible checkbox column only, and stops once the
            ' count passes the limit, since the exact total is not needed.
            If Prv_MaxCheckCount > 0 Then
                MaxCheckCount = 0
                For ColumnCount = 0 To tmpDataGridView.ColumnCount - 1
                    Select Case tmpDataGridView.Columns(ColumnCount).CellType.Name
                        Case "DataGridViewCheckBoxCell"
                            If tmpDataGridView.Columns(ColumnCount).Visible = True Then
                                For RowCount = 0 To tmpDataGridView.RowCount - 1
                                    If CType(tmpDataGridView.Rows(RowCount).Cells(ColumnCount).Value, Boolean) Then
                                        MaxCheckCount += 1
                                    End If
                                    If MaxCheckCount > Prv_MaxCheckCount Then
                                        Exit For
                                    End If
                                Next
                                Exit For
                            End If
                    End Select
                Next
                ' With a limit of 3 and three rows checked, checking a fourth gives a count of 4,
                ' so that row's cell in the first visible checkbox column is flipped back and a
                ' warning is shown.
                If ChangeFlg AndAlso MaxCheckCount > Prv_MaxCheckCount Then
                    For ColumnCount = 0 To tmpDataGridView.ColumnCount - 1
                        Select Case tmpDataGridView.Columns(ColumnCount).CellType.Name
                            Case "DataGridViewCheckBoxCell"
                                If tmpDataGridView.Columns(ColumnCount).Visible = True Then
                                    Dim cell As DataGridViewCell = tmpDataGridView.Rows(row).Cells(ColumnCount)
                                    cell.Value = Not CBool(cell.Value)
                                    cell = Nothing
                                    Exit For
                                End If
                        End Select
                    Next

                    MessageBox.Show(My.Resources.CheckBoxSelectCountOver2, My.Resources.AppName & Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If

            ' ChangeFlg stays True after a rollback, so the event is still raised for a click
            ' whose toggle was undone.
            If ChangeFlg Then
                RaiseEvent ExEventCheckChanged(Me, e, row)
            End If

        End With
    End Sub


    ''' <summary>
    ''' A non-checkbox column is left unchanged, and an out-of-range index or any other exception is
    ''' swallowed without notice.
    ''' </summary>
    Public Overridable Sub SetAllCheck(ByVal ColumnIndex As Integer, ByVal Value As Boolean)
        Dim row As Integer
        Try
            If Columns(ColumnIndex).CellType.Name = "DataGridViewCheckBoxCell" Then
                For row = 0 To RowCount - 1
                    Rows(row).Cells(ColumnIndex).Value = Value
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
