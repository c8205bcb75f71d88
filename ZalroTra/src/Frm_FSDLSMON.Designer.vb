<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSDLSMON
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLSMON))
        Me.Btn_Ok = New System.Windows.Forms.Button
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Dgr_MonitorSerial = New CyteVik.Cst_DataGridView
        Me.Serial = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Pair = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.Dgr_MonitorSerial, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'Dgr_MonitorSerial
        '
        Me.Dgr_MonitorSerial.AllowUserToAddRows = False
        Me.Dgr_MonitorSerial.AllowUserToDeleteRows = False
        Me.Dgr_MonitorSerial.AllowUserToResizeRows = False
        resources.ApplyResources(Me.Dgr_MonitorSerial, "Dgr_MonitorSerial")
        Me.Dgr_MonitorSerial.BackgroundColor = System.Drawing.SystemColors.Window
        Me.Dgr_MonitorSerial.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.Dgr_MonitorSerial.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.Dgr_MonitorSerial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Serial, Me.Pair})
        Me.Dgr_MonitorSerial.MultiSelect = False
        Me.Dgr_MonitorSerial.Name = "Dgr_MonitorSerial"
        Me.Dgr_MonitorSerial.ReadOnly = True
        Me.Dgr_MonitorSerial.RowHeadersVisible = False
        Me.Dgr_MonitorSerial.RowTemplate.Height = 21
        Me.Dgr_MonitorSerial.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Serial
        '
        resources.ApplyResources(Me.Serial, "Serial")
        Me.Serial.Name = "Serial"
        Me.Serial.ReadOnly = True
        '
        'Pair
        '
        Me.Pair.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.Pair, "Pair")
        Me.Pair.Name = "Pair"
        Me.Pair.ReadOnly = True
        '
        'Frm_FSDLSMON
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.Controls.Add(Me.Dgr_MonitorSerial)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLSMON"
        Me.ShowInTaskbar = False
        CType(Me.Dgr_MonitorSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Ok As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Dgr_MonitorSerial As CyteVik.Cst_DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Serial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pair As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
