<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_FSHAMRNG
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Dgv_Range = New System.Windows.Forms.DataGridView()
        Me.Col_Order = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_V = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_A = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Btn_Ok = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        CType(Me.Dgv_Range, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Dgv_Range
        '
        Me.Dgv_Range.AllowUserToAddRows = False
        Me.Dgv_Range.AllowUserToDeleteRows = False
        Me.Dgv_Range.AllowUserToResizeRows = False
        Me.Dgv_Range.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_Order, Me.Col_V, Me.Col_A})
        Me.Dgv_Range.Location = New System.Drawing.Point(12, 12)
        Me.Dgv_Range.Name = "Dgv_Range"
        Me.Dgv_Range.RowHeadersVisible = False
        Me.Dgv_Range.Size = New System.Drawing.Size(300, 400)
        Me.Dgv_Range.TabIndex = 0
        '
        'Col_Order
        '
        Me.Col_Order.HeaderText = "Order"
        Me.Col_Order.Name = "Col_Order"
        Me.Col_Order.ReadOnly = True
        Me.Col_Order.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_Order.Width = 70
        '
        'Col_V
        '
        Me.Col_V.HeaderText = "V [%]"
        Me.Col_V.Name = "Col_V"
        Me.Col_V.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_V.Width = 100
        '
        'Col_A
        '
        Me.Col_A.HeaderText = "A [%]"
        Me.Col_A.Name = "Col_A"
        Me.Col_A.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col_A.Width = 100
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Location = New System.Drawing.Point(156, 420)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Ok.TabIndex = 1
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Location = New System.Drawing.Point(237, 420)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Cancel.TabIndex = 2
        Me.Btn_Cancel.Text = "Cancel"
        '
        'Frm_FSHAMRNG
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.ClientSize = New System.Drawing.Size(324, 455)
        Me.Controls.Add(Me.Dgv_Range)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSHAMRNG"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Harmonic permissible range"
        CType(Me.Dgv_Range, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Dgv_Range As System.Windows.Forms.DataGridView
    Friend WithEvents Col_Order As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_V As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col_A As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Btn_Ok As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
End Class
