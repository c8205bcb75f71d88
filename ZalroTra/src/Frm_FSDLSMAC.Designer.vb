<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSDLSMAC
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLSMAC))
        Me.Btn_Ok = New System.Windows.Forms.Button
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Dgr_MachineSerial = New CyteVik.Cst_DataGridView
        Me.Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Serial = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.Dgr_MachineSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Ok
        '
        resources.ApplyResources(Me.Btn_Ok, "Btn_Ok")
        Me.Btn_Ok.Name = "Btn_Ok"
        '
        'Btn_Cancel
        '
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Name = "Btn_Cancel"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Dgr_MachineSerial
        '
        Me.Dgr_MachineSerial.AllowUserToAddRows = False
        Me.Dgr_MachineSerial.AllowUserToDeleteRows = False
        Me.Dgr_MachineSerial.AllowUserToResizeRows = False
        resources.ApplyResources(Me.Dgr_MachineSerial, "Dgr_MachineSerial")
        Me.Dgr_MachineSerial.BackgroundColor = System.Drawing.SystemColors.Window
        Me.Dgr_MachineSerial.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Dgr_MachineSerial.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.Dgr_MachineSerial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Check, Me.Serial})
        Me.Dgr_MachineSerial.MultiSelect = False
        Me.Dgr_MachineSerial.Name = "Dgr_MachineSerial"
        Me.Dgr_MachineSerial.ReadOnly = True
        Me.Dgr_MachineSerial.RowHeadersVisible = False
        Me.Dgr_MachineSerial.RowTemplate.Height = 21
        Me.Dgr_MachineSerial.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Check
        '
        Me.Check.HeaderText = My.Resources.Resources.ConstFolderWinV2
        Me.Check.Name = "Check"
        Me.Check.ReadOnly = True
        Me.Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        resources.ApplyResources(Me.Check, "Check")
        '
        'Serial
        '
        Me.Serial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Serial, "Serial")
        Me.Serial.Name = "Serial"
        Me.Serial.ReadOnly = True
        '
        'Frm_FSDLSMAC
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.Controls.Add(Me.Dgr_MachineSerial)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLSMAC"
        Me.ShowInTaskbar = False
        CType(Me.Dgr_MachineSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Ok As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Dgr_MachineSerial As CyteVik.Cst_DataGridView
    Friend WithEvents Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Serial As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
