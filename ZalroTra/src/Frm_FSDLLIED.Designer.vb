<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_FSDLLIED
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
        Me.Lbl_LocationTitle = New System.Windows.Forms.Label()
        Me.Lbl_ID = New System.Windows.Forms.Label()
        Me.Txt_ID1 = New System.Windows.Forms.TextBox()
        Me.Lbl_Hyphen = New System.Windows.Forms.Label()
        Me.Txt_ID2 = New System.Windows.Forms.TextBox()
        Me.Lbl_ID_Name = New System.Windows.Forms.Label()
        Me.Txt_ID_Name = New System.Windows.Forms.TextBox()
        Me.Btn_Ok = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_LocationTitle
        '
        Me.Lbl_LocationTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_LocationTitle.Location = New System.Drawing.Point(12, 9)
        Me.Lbl_LocationTitle.Name = "Lbl_LocationTitle"
        Me.Lbl_LocationTitle.Size = New System.Drawing.Size(320, 20)
        '
        'Lbl_ID
        '
        Me.Lbl_ID.Location = New System.Drawing.Point(12, 40)
        Me.Lbl_ID.Name = "Lbl_ID"
        Me.Lbl_ID.Size = New System.Drawing.Size(60, 20)
        Me.Lbl_ID.Text = "ID"
        '
        'Txt_ID1
        '
        Me.Txt_ID1.Location = New System.Drawing.Point(80, 38)
        Me.Txt_ID1.Name = "Txt_ID1"
        Me.Txt_ID1.Size = New System.Drawing.Size(60, 20)
        Me.Txt_ID1.TabIndex = 0
        '
        'Lbl_Hyphen
        '
        Me.Lbl_Hyphen.Location = New System.Drawing.Point(142, 40)
        Me.Lbl_Hyphen.Name = "Lbl_Hyphen"
        Me.Lbl_Hyphen.Size = New System.Drawing.Size(14, 20)
        Me.Lbl_Hyphen.Text = "-"
        '
        'Txt_ID2
        '
        Me.Txt_ID2.Location = New System.Drawing.Point(158, 38)
        Me.Txt_ID2.Name = "Txt_ID2"
        Me.Txt_ID2.Size = New System.Drawing.Size(60, 20)
        Me.Txt_ID2.TabIndex = 1
        '
        'Lbl_ID_Name
        '
        Me.Lbl_ID_Name.Location = New System.Drawing.Point(12, 70)
        Me.Lbl_ID_Name.Name = "Lbl_ID_Name"
        Me.Lbl_ID_Name.Size = New System.Drawing.Size(60, 20)
        Me.Lbl_ID_Name.Text = "Name"
        '
        'Txt_ID_Name
        '
        Me.Txt_ID_Name.Location = New System.Drawing.Point(80, 68)
        Me.Txt_ID_Name.Name = "Txt_ID_Name"
        Me.Txt_ID_Name.Size = New System.Drawing.Size(252, 20)
        Me.Txt_ID_Name.TabIndex = 2
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Location = New System.Drawing.Point(176, 104)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Ok.TabIndex = 3
        Me.Btn_Ok.Text = "OK"
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Location = New System.Drawing.Point(257, 104)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Cancel.TabIndex = 4
        Me.Btn_Cancel.Text = "Cancel"
        '
        'Frm_FSDLLIED
        '
        Me.AcceptButton = Me.Btn_Ok
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.ClientSize = New System.Drawing.Size(344, 139)
        Me.Controls.Add(Me.Lbl_LocationTitle)
        Me.Controls.Add(Me.Lbl_ID)
        Me.Controls.Add(Me.Txt_ID1)
        Me.Controls.Add(Me.Lbl_Hyphen)
        Me.Controls.Add(Me.Txt_ID2)
        Me.Controls.Add(Me.Lbl_ID_Name)
        Me.Controls.Add(Me.Txt_ID_Name)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLLIED"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_LocationTitle As System.Windows.Forms.Label
    Friend WithEvents Lbl_ID As System.Windows.Forms.Label
    Friend WithEvents Txt_ID1 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Hyphen As System.Windows.Forms.Label
    Friend WithEvents Txt_ID2 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ID_Name As System.Windows.Forms.Label
    Friend WithEvents Txt_ID_Name As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Ok As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
End Class
