<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_DataList
    Inherits System.Windows.Forms.UserControl

    'UserControl 는 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_DataList))
        Dim EnhancedTextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType639 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType642 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType643 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType644 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType645 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType646 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType647 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType648 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType649 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType641 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType650 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType651 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType653 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType654 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType655 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType656 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType657 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType658 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType659 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType660 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType661 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType662 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType663 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType665 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType666 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType667 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType668 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType669 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType670 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType671 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType672 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType673 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType674 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType675 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType676 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType677 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType678 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType679 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType680 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType681 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType682 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType683 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType684 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType685 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType686 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType687 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType688 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType689 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType690 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType691 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType692 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType693 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType694 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType695 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType696 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType697 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType698 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType699 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType700 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType701 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType702 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType703 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType704 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType705 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType706 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType707 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType708 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType709 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType710 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType711 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType712 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType713 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType714 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType715 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType716 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType717 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType718 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType719 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType720 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType721 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType722 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType723 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType724 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType725 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType726 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType727 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType728 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType729 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType730 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType731 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType732 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType733 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType734 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType735 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType736 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType737 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType738 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType739 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType740 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType741 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType742 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType743 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType744 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType745 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType746 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType747 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType748 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType749 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType750 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType751 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType752 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType753 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType754 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType755 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType756 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType757 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType758 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType759 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType760 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType761 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType762 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType763 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType764 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType765 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType766 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType767 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType768 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType769 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.Spl_FileHead1 = New System.Windows.Forms.SplitContainer()
        Me.Dgr_FileHead = New System.Windows.Forms.DataGridView()
        Me.HeadName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeadDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lbl_FileDesc = New System.Windows.Forms.Label()
        Me.Spl_ListData = New System.Windows.Forms.Splitter()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spr_DataList = New FarPoint.Win.Spread.FpSpread()
        Me.Spr_DataListSheet = New FarPoint.Win.Spread.SheetView()
        Me.Spl_FileHead1.Panel1.SuspendLayout()
        Me.Spl_FileHead1.Panel2.SuspendLayout()
        Me.Spl_FileHead1.SuspendLayout()
        CType(Me.Dgr_FileHead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_DataList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_DataListSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.Spr_DataListSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '
        'Spr_DataListSheet.Cells
        '
        Me.Spr_DataListSheet.Cells.Get(0, 0).Locked = False
        Me.Spr_DataListSheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        '
        'Spr_DataListSheet.Columns
        '
        Me.Spr_DataListSheet.Columns.Get(0).CellType = EnhancedTextCellType6
        Me.Spr_DataListSheet.Columns.Get(0).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(0).Locked = True
        Me.Spr_DataListSheet.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(0).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(1).CellType = TextCellType639
        Me.Spr_DataListSheet.Columns.Get(1).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(1).Locked = True
        Me.Spr_DataListSheet.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(2).CellType = TextCellType642
        Me.Spr_DataListSheet.Columns.Get(2).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(2).Locked = True
        Me.Spr_DataListSheet.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(2).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(3).CellType = TextCellType643
        Me.Spr_DataListSheet.Columns.Get(3).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(3).Locked = True
        Me.Spr_DataListSheet.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(3).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(4).CellType = TextCellType644
        Me.Spr_DataListSheet.Columns.Get(4).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(4).Locked = True
        Me.Spr_DataListSheet.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(4).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(5).CellType = TextCellType645
        Me.Spr_DataListSheet.Columns.Get(5).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(5).Locked = True
        Me.Spr_DataListSheet.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(5).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(6).CellType = TextCellType646
        Me.Spr_DataListSheet.Columns.Get(6).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(6).Locked = True
        Me.Spr_DataListSheet.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(6).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(7).CellType = TextCellType647
        Me.Spr_DataListSheet.Columns.Get(7).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(7).Locked = True
        Me.Spr_DataListSheet.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(7).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(8).CellType = TextCellType648
        Me.Spr_DataListSheet.Columns.Get(8).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(8).Locked = True
        Me.Spr_DataListSheet.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(8).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(9).CellType = TextCellType649
        Me.Spr_DataListSheet.Columns.Get(9).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(9).Locked = True
        Me.Spr_DataListSheet.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(9).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(10).CellType = TextCellType641
        Me.Spr_DataListSheet.Columns.Get(10).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(10).Locked = True
        Me.Spr_DataListSheet.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(10).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(11).CellType = TextCellType650
        Me.Spr_DataListSheet.Columns.Get(11).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(11).Locked = True
        Me.Spr_DataListSheet.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(11).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(12).CellType = TextCellType651
        Me.Spr_DataListSheet.Columns.Get(12).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(12).Locked = True
        Me.Spr_DataListSheet.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(12).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(13).CellType = TextCellType653
        Me.Spr_DataListSheet.Columns.Get(13).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(13).Locked = True
        Me.Spr_DataListSheet.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(13).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(14).CellType = TextCellType654
        Me.Spr_DataListSheet.Columns.Get(14).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(14).Locked = True
        Me.Spr_DataListSheet.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(14).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(15).CellType = TextCellType655
        Me.Spr_DataListSheet.Columns.Get(15).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(15).Locked = True
        Me.Spr_DataListSheet.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(15).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(16).CellType = TextCellType656
        Me.Spr_DataListSheet.Columns.Get(16).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(16).Locked = True
        Me.Spr_DataListSheet.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(16).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(17).CellType = TextCellType657
        Me.Spr_DataListSheet.Columns.Get(17).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(17).Locked = True
        Me.Spr_DataListSheet.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(17).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(18).CellType = TextCellType658
        Me.Spr_DataListSheet.Columns.Get(18).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(18).Locked = True
        Me.Spr_DataListSheet.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(18).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(19).CellType = TextCellType659
        Me.Spr_DataListSheet.Columns.Get(19).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(19).Locked = True
        Me.Spr_DataListSheet.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(19).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(20).CellType = TextCellType660
        Me.Spr_DataListSheet.Columns.Get(20).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(20).Locked = True
        Me.Spr_DataListSheet.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(20).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(21).CellType = TextCellType661
        Me.Spr_DataListSheet.Columns.Get(21).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(21).Locked = True
        Me.Spr_DataListSheet.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(21).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(22).CellType = TextCellType662
        Me.Spr_DataListSheet.Columns.Get(22).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(22).Locked = True
        Me.Spr_DataListSheet.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(22).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(23).CellType = TextCellType663
        Me.Spr_DataListSheet.Columns.Get(23).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(23).Locked = True
        Me.Spr_DataListSheet.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(23).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(24).CellType = TextCellType665
        Me.Spr_DataListSheet.Columns.Get(24).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(24).Locked = True
        Me.Spr_DataListSheet.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(24).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(25).CellType = TextCellType666
        Me.Spr_DataListSheet.Columns.Get(25).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(25).Locked = True
        Me.Spr_DataListSheet.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(25).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(26).CellType = TextCellType667
        Me.Spr_DataListSheet.Columns.Get(26).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(26).Locked = True
        Me.Spr_DataListSheet.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(26).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(27).CellType = TextCellType668
        Me.Spr_DataListSheet.Columns.Get(27).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(27).Locked = True
        Me.Spr_DataListSheet.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(27).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(28).CellType = TextCellType669
        Me.Spr_DataListSheet.Columns.Get(28).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(28).Locked = True
        Me.Spr_DataListSheet.Columns.Get(28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(28).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(29).CellType = TextCellType670
        Me.Spr_DataListSheet.Columns.Get(29).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(29).Locked = True
        Me.Spr_DataListSheet.Columns.Get(29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(29).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(30).CellType = TextCellType671
        Me.Spr_DataListSheet.Columns.Get(30).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(30).Locked = True
        Me.Spr_DataListSheet.Columns.Get(30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(30).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(31).CellType = TextCellType672
        Me.Spr_DataListSheet.Columns.Get(31).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(31).Locked = True
        Me.Spr_DataListSheet.Columns.Get(31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(31).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(32).CellType = TextCellType673
        Me.Spr_DataListSheet.Columns.Get(32).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(32).Locked = True
        Me.Spr_DataListSheet.Columns.Get(32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(32).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(33).CellType = TextCellType674
        Me.Spr_DataListSheet.Columns.Get(33).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(33).Locked = True
        Me.Spr_DataListSheet.Columns.Get(33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(33).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(34).CellType = TextCellType675
        Me.Spr_DataListSheet.Columns.Get(34).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(34).Locked = True
        Me.Spr_DataListSheet.Columns.Get(34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(34).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(35).CellType = TextCellType676
        Me.Spr_DataListSheet.Columns.Get(35).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(35).Locked = True
        Me.Spr_DataListSheet.Columns.Get(35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(35).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(36).CellType = TextCellType677
        Me.Spr_DataListSheet.Columns.Get(36).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(36).Locked = True
        Me.Spr_DataListSheet.Columns.Get(36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(36).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(37).CellType = TextCellType678
        Me.Spr_DataListSheet.Columns.Get(37).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(37).Locked = True
        Me.Spr_DataListSheet.Columns.Get(37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(37).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(38).CellType = TextCellType679
        Me.Spr_DataListSheet.Columns.Get(38).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(38).Locked = True
        Me.Spr_DataListSheet.Columns.Get(38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(38).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(39).CellType = TextCellType680
        Me.Spr_DataListSheet.Columns.Get(39).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(39).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(39).Locked = True
        Me.Spr_DataListSheet.Columns.Get(39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(39).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(40).CellType = TextCellType681
        Me.Spr_DataListSheet.Columns.Get(40).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(40).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(40).Locked = True
        Me.Spr_DataListSheet.Columns.Get(40).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(40).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(41).CellType = TextCellType682
        Me.Spr_DataListSheet.Columns.Get(41).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(41).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(41).Locked = True
        Me.Spr_DataListSheet.Columns.Get(41).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(41).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(42).CellType = TextCellType683
        Me.Spr_DataListSheet.Columns.Get(42).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(42).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(42).Locked = True
        Me.Spr_DataListSheet.Columns.Get(42).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(42).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(43).CellType = TextCellType684
        Me.Spr_DataListSheet.Columns.Get(43).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(43).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(43).Locked = True
        Me.Spr_DataListSheet.Columns.Get(43).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(43).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(44).CellType = TextCellType685
        Me.Spr_DataListSheet.Columns.Get(44).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(44).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(44).Locked = True
        Me.Spr_DataListSheet.Columns.Get(44).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(44).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(45).CellType = TextCellType686
        Me.Spr_DataListSheet.Columns.Get(45).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(45).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(45).Locked = True
        Me.Spr_DataListSheet.Columns.Get(45).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(45).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(46).CellType = TextCellType687
        Me.Spr_DataListSheet.Columns.Get(46).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(46).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(46).Locked = True
        Me.Spr_DataListSheet.Columns.Get(46).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(46).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(47).CellType = TextCellType688
        Me.Spr_DataListSheet.Columns.Get(47).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(47).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(47).Locked = True
        Me.Spr_DataListSheet.Columns.Get(47).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(47).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(48).CellType = TextCellType689
        Me.Spr_DataListSheet.Columns.Get(48).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(48).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(48).Locked = True
        Me.Spr_DataListSheet.Columns.Get(48).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(48).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(49).CellType = TextCellType690
        Me.Spr_DataListSheet.Columns.Get(49).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(49).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(49).Locked = True
        Me.Spr_DataListSheet.Columns.Get(49).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(49).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(50).CellType = TextCellType691
        Me.Spr_DataListSheet.Columns.Get(50).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(50).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(50).Locked = True
        Me.Spr_DataListSheet.Columns.Get(50).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(50).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(51).CellType = TextCellType692
        Me.Spr_DataListSheet.Columns.Get(51).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(51).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(51).Locked = True
        Me.Spr_DataListSheet.Columns.Get(51).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(51).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(52).CellType = TextCellType693
        Me.Spr_DataListSheet.Columns.Get(52).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(52).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(52).Locked = True
        Me.Spr_DataListSheet.Columns.Get(52).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(52).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(53).CellType = TextCellType694
        Me.Spr_DataListSheet.Columns.Get(53).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(53).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(53).Locked = True
        Me.Spr_DataListSheet.Columns.Get(53).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(53).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(54).CellType = TextCellType695
        Me.Spr_DataListSheet.Columns.Get(54).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(54).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(54).Locked = True
        Me.Spr_DataListSheet.Columns.Get(54).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(54).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(55).CellType = TextCellType696
        Me.Spr_DataListSheet.Columns.Get(55).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(55).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(55).Locked = True
        Me.Spr_DataListSheet.Columns.Get(55).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(55).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(56).CellType = TextCellType697
        Me.Spr_DataListSheet.Columns.Get(56).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(56).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(56).Locked = True
        Me.Spr_DataListSheet.Columns.Get(56).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(56).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(57).CellType = TextCellType698
        Me.Spr_DataListSheet.Columns.Get(57).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(57).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(57).Locked = True
        Me.Spr_DataListSheet.Columns.Get(57).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(57).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(58).CellType = TextCellType699
        Me.Spr_DataListSheet.Columns.Get(58).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(58).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(58).Locked = True
        Me.Spr_DataListSheet.Columns.Get(58).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(58).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(59).CellType = TextCellType700
        Me.Spr_DataListSheet.Columns.Get(59).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(59).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(59).Locked = True
        Me.Spr_DataListSheet.Columns.Get(59).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(59).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(60).CellType = TextCellType701
        Me.Spr_DataListSheet.Columns.Get(60).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(60).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(60).Locked = True
        Me.Spr_DataListSheet.Columns.Get(60).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(60).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(61).CellType = TextCellType702
        Me.Spr_DataListSheet.Columns.Get(61).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(61).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(61).Locked = True
        Me.Spr_DataListSheet.Columns.Get(61).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(61).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(62).CellType = TextCellType703
        Me.Spr_DataListSheet.Columns.Get(62).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(62).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(62).Locked = True
        Me.Spr_DataListSheet.Columns.Get(62).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(62).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(63).CellType = TextCellType704
        Me.Spr_DataListSheet.Columns.Get(63).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(63).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(63).Locked = True
        Me.Spr_DataListSheet.Columns.Get(63).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(63).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(64).CellType = TextCellType705
        Me.Spr_DataListSheet.Columns.Get(64).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(64).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(64).Locked = True
        Me.Spr_DataListSheet.Columns.Get(64).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(64).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(65).CellType = TextCellType706
        Me.Spr_DataListSheet.Columns.Get(65).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(65).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(65).Locked = True
        Me.Spr_DataListSheet.Columns.Get(65).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(65).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(66).CellType = TextCellType707
        Me.Spr_DataListSheet.Columns.Get(66).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(66).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(66).Locked = True
        Me.Spr_DataListSheet.Columns.Get(66).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(66).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(67).CellType = TextCellType708
        Me.Spr_DataListSheet.Columns.Get(67).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(67).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(67).Locked = True
        Me.Spr_DataListSheet.Columns.Get(67).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(67).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(68).CellType = TextCellType709
        Me.Spr_DataListSheet.Columns.Get(68).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(68).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(68).Locked = True
        Me.Spr_DataListSheet.Columns.Get(68).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(68).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(69).CellType = TextCellType710
        Me.Spr_DataListSheet.Columns.Get(69).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(69).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(69).Locked = True
        Me.Spr_DataListSheet.Columns.Get(69).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(69).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(70).CellType = TextCellType711
        Me.Spr_DataListSheet.Columns.Get(70).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(70).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(70).Locked = True
        Me.Spr_DataListSheet.Columns.Get(70).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(70).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(71).CellType = TextCellType712
        Me.Spr_DataListSheet.Columns.Get(71).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(71).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(71).Locked = True
        Me.Spr_DataListSheet.Columns.Get(71).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(71).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(72).CellType = TextCellType713
        Me.Spr_DataListSheet.Columns.Get(72).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(72).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(72).Locked = True
        Me.Spr_DataListSheet.Columns.Get(72).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(72).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(73).CellType = TextCellType714
        Me.Spr_DataListSheet.Columns.Get(73).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(73).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(73).Locked = True
        Me.Spr_DataListSheet.Columns.Get(73).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(73).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(74).CellType = TextCellType715
        Me.Spr_DataListSheet.Columns.Get(74).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(74).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(74).Locked = True
        Me.Spr_DataListSheet.Columns.Get(74).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(74).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(75).CellType = TextCellType716
        Me.Spr_DataListSheet.Columns.Get(75).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(75).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(75).Locked = True
        Me.Spr_DataListSheet.Columns.Get(75).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(75).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(76).CellType = TextCellType717
        Me.Spr_DataListSheet.Columns.Get(76).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(76).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(76).Locked = True
        Me.Spr_DataListSheet.Columns.Get(76).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(76).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(77).CellType = TextCellType718
        Me.Spr_DataListSheet.Columns.Get(77).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(77).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(77).Locked = True
        Me.Spr_DataListSheet.Columns.Get(77).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(77).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(78).CellType = TextCellType719
        Me.Spr_DataListSheet.Columns.Get(78).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(78).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(78).Locked = True
        Me.Spr_DataListSheet.Columns.Get(78).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(78).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(79).CellType = TextCellType720
        Me.Spr_DataListSheet.Columns.Get(79).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(79).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(79).Locked = True
        Me.Spr_DataListSheet.Columns.Get(79).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(79).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(80).CellType = TextCellType721
        Me.Spr_DataListSheet.Columns.Get(80).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(80).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(80).Locked = True
        Me.Spr_DataListSheet.Columns.Get(80).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(80).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(81).CellType = TextCellType722
        Me.Spr_DataListSheet.Columns.Get(81).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(81).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(81).Locked = True
        Me.Spr_DataListSheet.Columns.Get(81).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(81).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(82).CellType = TextCellType723
        Me.Spr_DataListSheet.Columns.Get(82).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(82).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(82).Locked = True
        Me.Spr_DataListSheet.Columns.Get(82).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(82).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(83).CellType = TextCellType724
        Me.Spr_DataListSheet.Columns.Get(83).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(83).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(83).Locked = True
        Me.Spr_DataListSheet.Columns.Get(83).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(83).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(84).CellType = TextCellType725
        Me.Spr_DataListSheet.Columns.Get(84).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(84).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(84).Locked = True
        Me.Spr_DataListSheet.Columns.Get(84).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(84).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(85).CellType = TextCellType726
        Me.Spr_DataListSheet.Columns.Get(85).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(85).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(85).Locked = True
        Me.Spr_DataListSheet.Columns.Get(85).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(85).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(86).CellType = TextCellType727
        Me.Spr_DataListSheet.Columns.Get(86).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(86).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(86).Locked = True
        Me.Spr_DataListSheet.Columns.Get(86).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(86).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(87).CellType = TextCellType728
        Me.Spr_DataListSheet.Columns.Get(87).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(87).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(87).Locked = True
        Me.Spr_DataListSheet.Columns.Get(87).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(87).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(88).CellType = TextCellType729
        Me.Spr_DataListSheet.Columns.Get(88).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(88).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(88).Locked = True
        Me.Spr_DataListSheet.Columns.Get(88).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(88).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(89).CellType = TextCellType730
        Me.Spr_DataListSheet.Columns.Get(89).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(89).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(89).Locked = True
        Me.Spr_DataListSheet.Columns.Get(89).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(89).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(90).CellType = TextCellType731
        Me.Spr_DataListSheet.Columns.Get(90).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(90).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(90).Locked = True
        Me.Spr_DataListSheet.Columns.Get(90).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(90).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(91).CellType = TextCellType732
        Me.Spr_DataListSheet.Columns.Get(91).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(91).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(91).Locked = True
        Me.Spr_DataListSheet.Columns.Get(91).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(91).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(92).CellType = TextCellType733
        Me.Spr_DataListSheet.Columns.Get(92).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(92).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(92).Locked = True
        Me.Spr_DataListSheet.Columns.Get(92).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(92).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(93).CellType = TextCellType734
        Me.Spr_DataListSheet.Columns.Get(93).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(93).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(93).Locked = True
        Me.Spr_DataListSheet.Columns.Get(93).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(93).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(94).CellType = TextCellType735
        Me.Spr_DataListSheet.Columns.Get(94).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(94).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(94).Locked = True
        Me.Spr_DataListSheet.Columns.Get(94).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(94).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(95).CellType = TextCellType736
        Me.Spr_DataListSheet.Columns.Get(95).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(95).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(95).Locked = True
        Me.Spr_DataListSheet.Columns.Get(95).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(95).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(96).CellType = TextCellType737
        Me.Spr_DataListSheet.Columns.Get(96).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(96).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(96).Locked = True
        Me.Spr_DataListSheet.Columns.Get(96).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(96).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(97).CellType = TextCellType738
        Me.Spr_DataListSheet.Columns.Get(97).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(97).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(97).Locked = True
        Me.Spr_DataListSheet.Columns.Get(97).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(97).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(98).CellType = TextCellType739
        Me.Spr_DataListSheet.Columns.Get(98).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(98).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(98).Locked = True
        Me.Spr_DataListSheet.Columns.Get(98).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(98).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(99).CellType = TextCellType740
        Me.Spr_DataListSheet.Columns.Get(99).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(99).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(99).Locked = True
        Me.Spr_DataListSheet.Columns.Get(99).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(99).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(100).CellType = TextCellType741
        Me.Spr_DataListSheet.Columns.Get(100).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(100).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(100).Locked = True
        Me.Spr_DataListSheet.Columns.Get(100).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(100).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(101).CellType = TextCellType742
        Me.Spr_DataListSheet.Columns.Get(101).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(101).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(101).Locked = True
        Me.Spr_DataListSheet.Columns.Get(101).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(101).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(102).CellType = TextCellType743
        Me.Spr_DataListSheet.Columns.Get(102).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(102).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(102).Locked = True
        Me.Spr_DataListSheet.Columns.Get(102).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(102).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(103).CellType = TextCellType744
        Me.Spr_DataListSheet.Columns.Get(103).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(103).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(103).Locked = True
        Me.Spr_DataListSheet.Columns.Get(103).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(103).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(104).CellType = TextCellType745
        Me.Spr_DataListSheet.Columns.Get(104).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(104).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(104).Locked = True
        Me.Spr_DataListSheet.Columns.Get(104).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(104).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(105).CellType = TextCellType746
        Me.Spr_DataListSheet.Columns.Get(105).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(105).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(105).Locked = True
        Me.Spr_DataListSheet.Columns.Get(105).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(105).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(106).CellType = TextCellType747
        Me.Spr_DataListSheet.Columns.Get(106).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(106).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(106).Locked = True
        Me.Spr_DataListSheet.Columns.Get(106).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(106).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(107).CellType = TextCellType748
        Me.Spr_DataListSheet.Columns.Get(107).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(107).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(107).Locked = True
        Me.Spr_DataListSheet.Columns.Get(107).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(107).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(108).CellType = TextCellType749
        Me.Spr_DataListSheet.Columns.Get(108).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(108).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(108).Locked = True
        Me.Spr_DataListSheet.Columns.Get(108).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(108).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(109).CellType = TextCellType750
        Me.Spr_DataListSheet.Columns.Get(109).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(109).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(109).Locked = True
        Me.Spr_DataListSheet.Columns.Get(109).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(109).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(110).CellType = TextCellType751
        Me.Spr_DataListSheet.Columns.Get(110).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(110).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(110).Locked = True
        Me.Spr_DataListSheet.Columns.Get(110).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(110).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(111).CellType = TextCellType752
        Me.Spr_DataListSheet.Columns.Get(111).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(111).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(111).Locked = True
        Me.Spr_DataListSheet.Columns.Get(111).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(111).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(112).CellType = TextCellType753
        Me.Spr_DataListSheet.Columns.Get(112).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(112).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(112).Locked = True
        Me.Spr_DataListSheet.Columns.Get(112).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(112).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(113).CellType = TextCellType754
        Me.Spr_DataListSheet.Columns.Get(113).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(113).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(113).Locked = True
        Me.Spr_DataListSheet.Columns.Get(113).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(113).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(114).CellType = TextCellType755
        Me.Spr_DataListSheet.Columns.Get(114).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(114).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(114).Locked = True
        Me.Spr_DataListSheet.Columns.Get(114).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(114).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(115).CellType = TextCellType756
        Me.Spr_DataListSheet.Columns.Get(115).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(115).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(115).Locked = True
        Me.Spr_DataListSheet.Columns.Get(115).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(115).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(116).CellType = TextCellType757
        Me.Spr_DataListSheet.Columns.Get(116).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(116).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(116).Locked = True
        Me.Spr_DataListSheet.Columns.Get(116).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(116).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(117).CellType = TextCellType758
        Me.Spr_DataListSheet.Columns.Get(117).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(117).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(117).Locked = True
        Me.Spr_DataListSheet.Columns.Get(117).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(117).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(118).CellType = TextCellType759
        Me.Spr_DataListSheet.Columns.Get(118).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(118).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(118).Locked = True
        Me.Spr_DataListSheet.Columns.Get(118).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(118).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(119).CellType = TextCellType760
        Me.Spr_DataListSheet.Columns.Get(119).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(119).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(119).Locked = True
        Me.Spr_DataListSheet.Columns.Get(119).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(119).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(120).CellType = TextCellType761
        Me.Spr_DataListSheet.Columns.Get(120).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(120).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(120).Locked = True
        Me.Spr_DataListSheet.Columns.Get(120).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(120).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(121).CellType = TextCellType762
        Me.Spr_DataListSheet.Columns.Get(121).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(121).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(121).Locked = True
        Me.Spr_DataListSheet.Columns.Get(121).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(121).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(122).CellType = TextCellType763
        Me.Spr_DataListSheet.Columns.Get(122).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(122).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(122).Locked = True
        Me.Spr_DataListSheet.Columns.Get(122).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(122).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(123).CellType = TextCellType764
        Me.Spr_DataListSheet.Columns.Get(123).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(123).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(123).Locked = True
        Me.Spr_DataListSheet.Columns.Get(123).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(123).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(124).CellType = TextCellType765
        Me.Spr_DataListSheet.Columns.Get(124).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(124).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(124).Locked = True
        Me.Spr_DataListSheet.Columns.Get(124).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(124).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(125).CellType = TextCellType766
        Me.Spr_DataListSheet.Columns.Get(125).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(125).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(125).Locked = True
        Me.Spr_DataListSheet.Columns.Get(125).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(125).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(126).CellType = TextCellType767
        Me.Spr_DataListSheet.Columns.Get(126).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(126).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(126).Locked = True
        Me.Spr_DataListSheet.Columns.Get(126).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(126).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(127).CellType = TextCellType768
        Me.Spr_DataListSheet.Columns.Get(127).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(127).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(127).Locked = True
        Me.Spr_DataListSheet.Columns.Get(127).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(127).Width = 80.0!
        Me.Spr_DataListSheet.Columns.Get(128).CellType = TextCellType769
        Me.Spr_DataListSheet.Columns.Get(128).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Spr_DataListSheet.Columns.Get(128).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_DataListSheet.Columns.Get(128).Locked = True
        Me.Spr_DataListSheet.Columns.Get(128).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_DataListSheet.Columns.Get(128).Width = 80.0!
        '
        'Spr_DataListSheet.RowHeader
        '
        Me.Spr_DataListSheet.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.Spr_DataListSheet.RowHeader.Columns.Default.Resizable = False
        Me.Spr_DataListSheet.RowHeader.Rows.Default.Resizable = False
        Me.Spr_DataListSheet.Rows.Default.Resizable = False
        Me.Spr_DataListSheet.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.Spr_DataListSheet.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.Spr_DataListSheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Usc_DataList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Spr_DataList)
        Me.Controls.Add(Me.Spl_ListData)
        Me.Controls.Add(Me.Spl_FileHead1)
        Me.Name = "Usc_DataList"
        Me.Spl_FileHead1.Panel1.ResumeLayout(False)
        Me.Spl_FileHead1.Panel2.ResumeLayout(False)
        Me.Spl_FileHead1.ResumeLayout(False)
        CType(Me.Dgr_FileHead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_DataList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_DataListSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Spl_FileHead1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Dgr_FileHead As System.Windows.Forms.DataGridView
    Friend WithEvents Lbl_FileDesc As System.Windows.Forms.Label
    Friend WithEvents Spl_ListData As System.Windows.Forms.Splitter
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HeadDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents Spr_DataList As FarPoint.Win.Spread.FpSpread
    Private WithEvents Spr_DataListSheet As FarPoint.Win.Spread.SheetView
End Class
