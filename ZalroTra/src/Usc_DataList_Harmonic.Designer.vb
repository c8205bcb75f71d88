<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_DataList_Harmonic
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_DataList_Harmonic))
        Dim FpSpread1_Sheet1_Column0_CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim FpSpread1_Sheet1_Column1_CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim FpSpread1_Sheet1_Column2_CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim FpSpread1_Sheet1_Column3_CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim FpSpread1_Sheet1_Column4_CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim FpSpread1_Sheet1_Column5_CellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Spl_FileHead1 = New System.Windows.Forms.SplitContainer
        Me.Dgr_FileHead = New System.Windows.Forms.DataGridView
        Me.HeadName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HeadValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HeadDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Lbl_FileDesc = New System.Windows.Forms.Label
        Me.Spl_ListData = New System.Windows.Forms.Splitter
        Me.Spr_DataList = New FarPoint.Win.Spread.FpSpread
        Me.Spr_DataListSheet = New FarPoint.Win.Spread.SheetView
        Me.Spl_FileHead1.Panel1.SuspendLayout()
        Me.Spl_FileHead1.Panel2.SuspendLayout()
        Me.Spl_FileHead1.SuspendLayout()
        CType(Me.Dgr_FileHead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_DataList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_DataListSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewTextBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Spl_FileHead1
        '
        resources.ApplyResources(Me.Spl_FileHead1, "Spl_FileHead1")
        Me.Spl_FileHead1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.Spl_FileHead1.Name = "Spl_FileHead1"
        '
        'Spl_FileHead1.Panel1
        '
        Me.Spl_FileHead1.Panel1.Controls.Add(Me.Dgr_FileHead)
        '
        'Spl_FileHead1.Panel2
        '
        Me.Spl_FileHead1.Panel2.Controls.Add(Me.Lbl_FileDesc)
        '
        'Dgr_FileHead
        '
        Me.Dgr_FileHead.AllowUserToAddRows = False
        Me.Dgr_FileHead.AllowUserToDeleteRows = False
        Me.Dgr_FileHead.AllowUserToResizeRows = False
        Me.Dgr_FileHead.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgr_FileHead.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HeadName, Me.HeadValue, Me.HeadDescription})
        resources.ApplyResources(Me.Dgr_FileHead, "Dgr_FileHead")
        Me.Dgr_FileHead.Name = "Dgr_FileHead"
        Me.Dgr_FileHead.ReadOnly = True
        Me.Dgr_FileHead.RowHeadersVisible = False
        Me.Dgr_FileHead.RowTemplate.Height = 21
        Me.Dgr_FileHead.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'HeadName
        '
        resources.ApplyResources(Me.HeadName, "HeadName")
        Me.HeadName.Name = "HeadName"
        Me.HeadName.ReadOnly = True
        '
        'HeadValue
        '
        Me.HeadValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.HeadValue, "HeadValue")
        Me.HeadValue.Name = "HeadValue"
        Me.HeadValue.ReadOnly = True
        '
        'HeadDescription
        '
        resources.ApplyResources(Me.HeadDescription, "HeadDescription")
        Me.HeadDescription.Name = "HeadDescription"
        Me.HeadDescription.ReadOnly = True
        '
        'Lbl_FileDesc
        '
        Me.Lbl_FileDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_FileDesc, "Lbl_FileDesc")
        Me.Lbl_FileDesc.Name = "Lbl_FileDesc"
        '
        'Spl_ListData
        '
        resources.ApplyResources(Me.Spl_ListData, "Spl_ListData")
        Me.Spl_ListData.Name = "Spl_ListData"
        Me.Spl_ListData.TabStop = False
        '
        'Spr_DataList
        '
        resources.ApplyResources(Me.Spr_DataList, "Spr_DataList")
        Me.Spr_DataList.AllowUserZoom = False
        Me.Spr_DataList.AutoClipboard = False
        Me.Spr_DataList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.Spr_DataList.Name = "Spr_DataList"
        Me.Spr_DataList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.Spr_DataList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_DataListSheet})
        Me.Spr_DataList.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        '
        'Spr_DataListSheet
        '
        Me.Spr_DataListSheet.Reset()
        Me.Spr_DataListSheet.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_DataListSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_DataListSheet.Cells.Get(0, 0).Locked = False
        Me.Spr_DataListSheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.Spr_DataListSheet.Columns.Get(0).CellType = FpSpread1_Sheet1_Column0_CellType1
        Me.Spr_DataListSheet.Columns.Get(0).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(0).Locked = True
        Me.Spr_DataListSheet.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(0).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(1).CellType = FpSpread1_Sheet1_Column1_CellType1
        Me.Spr_DataListSheet.Columns.Get(1).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(1).Locked = True
        Me.Spr_DataListSheet.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(2).CellType = FpSpread1_Sheet1_Column2_CellType1
        Me.Spr_DataListSheet.Columns.Get(2).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(2).Locked = True
        Me.Spr_DataListSheet.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(2).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(3).CellType = FpSpread1_Sheet1_Column3_CellType1
        Me.Spr_DataListSheet.Columns.Get(3).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(3).Locked = True
        Me.Spr_DataListSheet.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(3).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(4).CellType = FpSpread1_Sheet1_Column4_CellType1
        Me.Spr_DataListSheet.Columns.Get(4).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(4).Locked = True
        Me.Spr_DataListSheet.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(4).Width = 100.0!
        Me.Spr_DataListSheet.Columns.Get(5).CellType = FpSpread1_Sheet1_Column5_CellType1
        Me.Spr_DataListSheet.Columns.Get(5).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(5).Locked = True
        Me.Spr_DataListSheet.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(5).Width = 110.0!
        Me.Spr_DataListSheet.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.Spr_DataListSheet.RowHeader.Columns.Default.Resizable = False
        Me.Spr_DataListSheet.RowHeader.Rows.Default.Resizable = False
        Me.Spr_DataListSheet.Rows.Default.Resizable = False
        Me.Spr_DataListSheet.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.Spr_DataListSheet.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.Spr_DataListSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Usc_DataList_Harmonic
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Spr_DataList)
        Me.Controls.Add(Me.Spl_ListData)
        Me.Controls.Add(Me.Spl_FileHead1)
        Me.Name = "Usc_DataList_Harmonic"
        Me.Spl_FileHead1.Panel1.ResumeLayout(False)
        Me.Spl_FileHead1.Panel2.ResumeLayout(False)
        Me.Spl_FileHead1.ResumeLayout(False)
        CType(Me.Dgr_FileHead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_DataList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_DataListSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Spl_FileHead1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Dgr_FileHead As System.Windows.Forms.DataGridView
    Friend WithEvents HeadName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lbl_FileDesc As System.Windows.Forms.Label
    Friend WithEvents Spl_ListData As System.Windows.Forms.Splitter
    Private WithEvents Spr_DataList As FarPoint.Win.Spread.FpSpread
    Private WithEvents Spr_DataListSheet As FarPoint.Win.Spread.SheetView

End Class
