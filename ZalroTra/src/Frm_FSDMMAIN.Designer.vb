<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSDMMAIN
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDMMAIN))
        Me.Spl_Main = New System.Windows.Forms.SplitContainer()
        Me.Trv_MainNavi = New System.Windows.Forms.TreeView()
        Me.Iml_Select = New System.Windows.Forms.ImageList(Me.components)
        Me.Tls_Main = New System.Windows.Forms.ToolStrip()
        Me.Tsb_Menu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.Lbl_NoMachin = New System.Windows.Forms.Label()
        Me.Usc_LocalData = New ZalroTra.Usc_LocalData()
        Me.Usc_Preset = New ZalroTra.Usc_Preset()
        Me.Usc_MachineData = New ZalroTra.Usc_MachineData()
        Me.Tls_Sub = New System.Windows.Forms.ToolStrip()
        Me.Tsb_RunSyncStart = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_RunSyncStop = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_RunSepa1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsb_RunMonitor = New System.Windows.Forms.ToolStripButton()
        Me.Tsb_RunSepa2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Sts_Main = New System.Windows.Forms.StatusStrip()
        Me.Sts_Prg = New System.Windows.Forms.ToolStripProgressBar()
        Me.Sts_Msg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Mnu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mni_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mni_ClearCache = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mni_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mns_Main = New System.Windows.Forms.MenuStrip()
        Me.Mnu_Option = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Lbl_Details = New System.Windows.Forms.Label()
        Me.Spl_Main.Panel1.SuspendLayout()
        Me.Spl_Main.Panel2.SuspendLayout()
        Me.Spl_Main.SuspendLayout()
        Me.Tls_Main.SuspendLayout()
        Me.Tls_Sub.SuspendLayout()
        Me.Sts_Main.SuspendLayout()
        Me.Mns_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Spl_Main
        '
        resources.ApplyResources(Me.Spl_Main, "Spl_Main")
        Me.Spl_Main.Name = "Spl_Main"
        '
        'Spl_Main.Panel1
        '
        Me.Spl_Main.Panel1.Controls.Add(Me.Trv_MainNavi)
        Me.Spl_Main.Panel1.Controls.Add(Me.Tls_Main)
        resources.ApplyResources(Me.Spl_Main.Panel1, "Spl_Main.Panel1")
        '
        'Spl_Main.Panel2
        '
        Me.Spl_Main.Panel2.Controls.Add(Me.Lbl_NoMachin)
        Me.Spl_Main.Panel2.Controls.Add(Me.Usc_LocalData)
        Me.Spl_Main.Panel2.Controls.Add(Me.Usc_Preset)
        Me.Spl_Main.Panel2.Controls.Add(Me.Usc_MachineData)
        Me.Spl_Main.Panel2.Controls.Add(Me.Tls_Sub)
        resources.ApplyResources(Me.Spl_Main.Panel2, "Spl_Main.Panel2")
        '
        'Trv_MainNavi
        '
        Me.Trv_MainNavi.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawAll
        resources.ApplyResources(Me.Trv_MainNavi, "Trv_MainNavi")
        Me.Trv_MainNavi.FullRowSelect = True
        Me.Trv_MainNavi.HideSelection = False
        Me.Trv_MainNavi.ImageList = Me.Iml_Select
        Me.Trv_MainNavi.ItemHeight = 32
        Me.Trv_MainNavi.Name = "Trv_MainNavi"
        Me.Trv_MainNavi.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Setup") With {.Name = My.Resources.ConstMeterName}, New System.Windows.Forms.TreeNode("Download") With {.Name = "DOWNLOAD"}, New System.Windows.Forms.TreeNode("Analyze", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Serial No.") With {.Name = "ALLSERIAL"}, New System.Windows.Forms.TreeNode("ID") With {.Name = "ALLID"}, New System.Windows.Forms.TreeNode("Wiring") With {.Name = "ALLWIRING"}}) With {.Name = "ALLDATA"}})
        Me.Trv_MainNavi.ShowLines = False
        Me.Trv_MainNavi.ShowPlusMinus = False
        Me.Trv_MainNavi.ShowRootLines = False
        '
        'Iml_Select
        '
        Me.Iml_Select.Images.AddRange(New System.Drawing.Image() {My.Resources.select_off, My.Resources.select_on})
        Me.Iml_Select.TransparentColor = System.Drawing.Color.Transparent
        Me.Iml_Select.Images.SetKeyName(0, "arrow_off.png")
        Me.Iml_Select.Images.SetKeyName(1, "arrow_on.png")
        '
        'Tls_Main
        '
        Me.Tls_Main.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tls_Main.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Tls_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsb_Menu, Me.ToolStripSeparator4, Me.Tsb_Refresh})
        resources.ApplyResources(Me.Tls_Main, "Tls_Main")
        Me.Tls_Main.Name = "Tls_Main"
        Me.Tls_Main.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.Tls_Main.Stretch = True
        '
        'Tsb_Menu
        '
        Me.Tsb_Menu.Image = My.Resources.menu32
        resources.ApplyResources(Me.Tsb_Menu, "Tsb_Menu")
        Me.Tsb_Menu.Name = "Tsb_Menu"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'Tsb_Refresh
        '
        Me.Tsb_Refresh.Image = My.Resources.detect32
        resources.ApplyResources(Me.Tsb_Refresh, "Tsb_Refresh")
        Me.Tsb_Refresh.Name = "Tsb_Refresh"
        '
        'Lbl_NoMachin
        '
        resources.ApplyResources(Me.Lbl_NoMachin, "Lbl_NoMachin")
        Me.Lbl_NoMachin.Name = "Lbl_NoMachin"
        '
        'Usc_LocalData
        '
        resources.ApplyResources(Me.Usc_LocalData, "Usc_LocalData")
        Me.Usc_LocalData.Name = "Usc_LocalData"
        '
        'Usc_Preset
        '
        resources.ApplyResources(Me.Usc_Preset, "Usc_Preset")
        Me.Usc_Preset.Name = "Usc_Preset"
        '
        'Usc_MachineData
        '
        resources.ApplyResources(Me.Usc_MachineData, "Usc_MachineData")
        Me.Usc_MachineData.Name = "Usc_MachineData"
        '
        'Tls_Sub
        '
        Me.Tls_Sub.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tls_Sub.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Tls_Sub.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsb_RunSyncStart, Me.Tsb_RunSyncStop, Me.Tsb_RunSepa1, Me.Tsb_RunMonitor, Me.Tsb_RunSepa2})
        resources.ApplyResources(Me.Tls_Sub, "Tls_Sub")
        Me.Tls_Sub.Name = "Tls_Sub"
        Me.Tls_Sub.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'Tsb_RunSyncStart
        '
        Me.Tsb_RunSyncStart.Image = My.Resources.runSyncStart32
        resources.ApplyResources(Me.Tsb_RunSyncStart, "Tsb_RunSyncStart")
        Me.Tsb_RunSyncStart.Name = "Tsb_RunSyncStart"
        '
        'Tsb_RunSyncStop
        '
        Me.Tsb_RunSyncStop.Image = My.Resources.runSyncStop32
        resources.ApplyResources(Me.Tsb_RunSyncStop, "Tsb_RunSyncStop")
        Me.Tsb_RunSyncStop.Name = "Tsb_RunSyncStop"
        '
        'Tsb_RunSepa1
        '
        Me.Tsb_RunSepa1.Name = "Tsb_RunSepa1"
        resources.ApplyResources(Me.Tsb_RunSepa1, "Tsb_RunSepa1")
        '
        'Tsb_RunMonitor
        '
        Me.Tsb_RunMonitor.Image = My.Resources.monitor3d32
        resources.ApplyResources(Me.Tsb_RunMonitor, "Tsb_RunMonitor")
        Me.Tsb_RunMonitor.Name = "Tsb_RunMonitor"
        '
        'Tsb_RunSepa2
        '
        Me.Tsb_RunSepa2.Name = "Tsb_RunSepa2"
        resources.ApplyResources(Me.Tsb_RunSepa2, "Tsb_RunSepa2")
        '
        'Sts_Main
        '
        resources.ApplyResources(Me.Sts_Main, "Sts_Main")
        Me.Sts_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sts_Prg, Me.Sts_Msg})
        Me.Sts_Main.Name = "Sts_Main"
        '
        'Sts_Prg
        '
        Me.Sts_Prg.Name = "Sts_Prg"
        resources.ApplyResources(Me.Sts_Prg, "Sts_Prg")
        '
        'Sts_Msg
        '
        Me.Sts_Msg.Name = "Sts_Msg"
        resources.ApplyResources(Me.Sts_Msg, "Sts_Msg")
        '
        'Mnu_File
        '
        Me.Mnu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mni_Import, Me.Mni_ClearCache, Me.ToolStripSeparator3, Me.Mni_Close})
        Me.Mnu_File.Name = "Mnu_File"
        resources.ApplyResources(Me.Mnu_File, "Mnu_File")
        '
        'Mni_Import
        '
        Me.Mni_Import.Name = "Mni_Import"
        resources.ApplyResources(Me.Mni_Import, "Mni_Import")
        '
        'Mni_ClearCache
        '
        Me.Mni_ClearCache.Name = "Mni_ClearCache"
        resources.ApplyResources(Me.Mni_ClearCache, "Mni_ClearCache")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'Mni_Close
        '
        Me.Mni_Close.Name = "Mni_Close"
        resources.ApplyResources(Me.Mni_Close, "Mni_Close")
        '
        'Mns_Main
        '
        resources.ApplyResources(Me.Mns_Main, "Mns_Main")
        Me.Mns_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_File, Me.Mnu_Option})
        Me.Mns_Main.Name = "Mns_Main"
        '
        'Mnu_Option
        '
        Me.Mnu_Option.Name = "Mnu_Option"
        resources.ApplyResources(Me.Mnu_Option, "Mnu_Option")
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'Lbl_Details
        '
        Me.Lbl_Details.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_Details, "Lbl_Details")
        Me.Lbl_Details.Name = "Lbl_Details"
        '
        'Frm_FSDMMAIN
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Spl_Main)
        Me.Controls.Add(Me.Lbl_Details)
        Me.Controls.Add(Me.Sts_Main)
        Me.Controls.Add(Me.Mns_Main)
        Me.DoubleBuffered = True
        Me.Name = "Frm_FSDMMAIN"
        Me.Spl_Main.Panel1.ResumeLayout(False)
        Me.Spl_Main.Panel1.PerformLayout()
        Me.Spl_Main.Panel2.ResumeLayout(False)
        Me.Spl_Main.Panel2.PerformLayout()
        Me.Spl_Main.ResumeLayout(False)
        Me.Tls_Main.ResumeLayout(False)
        Me.Tls_Main.PerformLayout()
        Me.Tls_Sub.ResumeLayout(False)
        Me.Tls_Sub.PerformLayout()
        Me.Sts_Main.ResumeLayout(False)
        Me.Sts_Main.PerformLayout()
        Me.Mns_Main.ResumeLayout(False)
        Me.Mns_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Sts_Main As System.Windows.Forms.StatusStrip
    Friend WithEvents Sts_Msg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Sts_Prg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Mnu_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mni_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mns_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tls_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents Tsb_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents Spl_Main As System.Windows.Forms.SplitContainer
    Friend WithEvents Trv_MainNavi As System.Windows.Forms.TreeView
    Friend WithEvents Usc_Preset As ZalroTra.Usc_Preset
    Friend WithEvents Usc_LocalData As ZalroTra.Usc_LocalData
    Friend WithEvents Usc_MachineData As ZalroTra.Usc_MachineData
    Friend WithEvents Mnu_Option As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Iml_Select As System.Windows.Forms.ImageList
    Friend WithEvents Lbl_NoMachin As System.Windows.Forms.Label
    Friend WithEvents Mni_Import As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Lbl_Details As System.Windows.Forms.Label
    Friend WithEvents Tsb_Menu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tls_Sub As System.Windows.Forms.ToolStrip
    Friend WithEvents Tsb_RunSyncStart As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_RunSyncStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_RunSepa1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsb_RunMonitor As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsb_RunSepa2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mni_ClearCache As System.Windows.Forms.ToolStripMenuItem

End Class
