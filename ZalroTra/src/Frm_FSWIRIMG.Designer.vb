<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSWIRIMG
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSWIRIMG))
        Me.Pic_1P2Wx1 = New System.Windows.Forms.PictureBox
        Me.Pnl_WiringImg = New System.Windows.Forms.Panel
        Me.Rad_1P2Wx4 = New System.Windows.Forms.RadioButton
        Me.Rad_1P2Wx3 = New System.Windows.Forms.RadioButton
        Me.Rad_1P2Wx2 = New System.Windows.Forms.RadioButton
        Me.Rad_1P2Wx1 = New System.Windows.Forms.RadioButton
        Me.Rad_3P3Wx1 = New System.Windows.Forms.RadioButton
        Me.Rad_3P3W3A = New System.Windows.Forms.RadioButton
        Me.Rad_1P3Wx2 = New System.Windows.Forms.RadioButton
        Me.Rad_1P3Wx1 = New System.Windows.Forms.RadioButton
        Me.Rad_3P3Wx2 = New System.Windows.Forms.RadioButton
        Me.Rad_3P4W = New System.Windows.Forms.RadioButton
        Me.Rad_4A = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Pic_4A = New System.Windows.Forms.PictureBox
        Me.Pic_3P4W = New System.Windows.Forms.PictureBox
        Me.Pic_3P3Wx2 = New System.Windows.Forms.PictureBox
        Me.Pic_3P3Wx1 = New System.Windows.Forms.PictureBox
        Me.Pic_3P3W3A = New System.Windows.Forms.PictureBox
        Me.Pic_1P3Wx2 = New System.Windows.Forms.PictureBox
        Me.Pic_1P3Wx1 = New System.Windows.Forms.PictureBox
        Me.Pic_1P2Wx4 = New System.Windows.Forms.PictureBox
        Me.Pic_1P2Wx3 = New System.Windows.Forms.PictureBox
        Me.Pic_1P2Wx2 = New System.Windows.Forms.PictureBox
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.Rct_none = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_4A = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_3P4W = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_3P3Wx2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_3P3Wx1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_3P3W3A = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_1P3Wx2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_1P3Wx1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_1P2Wx3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_1P2Wx4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_1P2Wx2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Rct_1P2Wx1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Btn_OK = New System.Windows.Forms.Button
        CType(Me.Pic_1P2Wx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_WiringImg.SuspendLayout()
        CType(Me.Pic_4A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_3P4W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_3P3Wx2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_3P3Wx1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_3P3W3A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_1P3Wx2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_1P3Wx1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_1P2Wx4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_1P2Wx3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_1P2Wx2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pic_1P2Wx1
        '
        Me.Pic_1P2Wx1.Image = My.Resources.Resources.wiring_1P2Wx1
        resources.ApplyResources(Me.Pic_1P2Wx1, "Pic_1P2Wx1")
        Me.Pic_1P2Wx1.Name = "Pic_1P2Wx1"
        Me.Pic_1P2Wx1.TabStop = False
        '
        'Pnl_WiringImg
        '
        Me.Pnl_WiringImg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_1P2Wx4)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_1P2Wx3)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_1P2Wx2)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_1P2Wx1)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_3P3Wx1)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_3P3W3A)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_1P3Wx2)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_1P3Wx1)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_3P3Wx2)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_3P4W)
        Me.Pnl_WiringImg.Controls.Add(Me.Rad_4A)
        Me.Pnl_WiringImg.Controls.Add(Me.RadioButton1)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_4A)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_3P4W)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_3P3Wx2)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_3P3Wx1)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_3P3W3A)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_1P3Wx2)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_1P3Wx1)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_1P2Wx4)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_1P2Wx3)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_1P2Wx2)
        Me.Pnl_WiringImg.Controls.Add(Me.Pic_1P2Wx1)
        Me.Pnl_WiringImg.Controls.Add(Me.ShapeContainer2)
        resources.ApplyResources(Me.Pnl_WiringImg, "Pnl_WiringImg")
        Me.Pnl_WiringImg.Name = "Pnl_WiringImg"
        '
        'Rad_1P2Wx4
        '
        resources.ApplyResources(Me.Rad_1P2Wx4, "Rad_1P2Wx4")
        Me.Rad_1P2Wx4.Name = "Rad_1P2Wx4"
        Me.Rad_1P2Wx4.TabStop = True
        Me.Rad_1P2Wx4.UseVisualStyleBackColor = True
        '
        'Rad_1P2Wx3
        '
        resources.ApplyResources(Me.Rad_1P2Wx3, "Rad_1P2Wx3")
        Me.Rad_1P2Wx3.Name = "Rad_1P2Wx3"
        Me.Rad_1P2Wx3.TabStop = True
        Me.Rad_1P2Wx3.UseVisualStyleBackColor = True
        '
        'Rad_1P2Wx2
        '
        resources.ApplyResources(Me.Rad_1P2Wx2, "Rad_1P2Wx2")
        Me.Rad_1P2Wx2.Name = "Rad_1P2Wx2"
        Me.Rad_1P2Wx2.TabStop = True
        Me.Rad_1P2Wx2.UseVisualStyleBackColor = True
        '
        'Rad_1P2Wx1
        '
        resources.ApplyResources(Me.Rad_1P2Wx1, "Rad_1P2Wx1")
        Me.Rad_1P2Wx1.Name = "Rad_1P2Wx1"
        Me.Rad_1P2Wx1.UseVisualStyleBackColor = True
        '
        'Rad_3P3Wx1
        '
        resources.ApplyResources(Me.Rad_3P3Wx1, "Rad_3P3Wx1")
        Me.Rad_3P3Wx1.Name = "Rad_3P3Wx1"
        Me.Rad_3P3Wx1.TabStop = True
        Me.Rad_3P3Wx1.UseVisualStyleBackColor = True
        '
        'Rad_3P3W3A
        '
        resources.ApplyResources(Me.Rad_3P3W3A, "Rad_3P3W3A")
        Me.Rad_3P3W3A.Name = "Rad_3P3W3A"
        Me.Rad_3P3W3A.TabStop = True
        Me.Rad_3P3W3A.UseVisualStyleBackColor = True
        '
        'Rad_1P3Wx2
        '
        resources.ApplyResources(Me.Rad_1P3Wx2, "Rad_1P3Wx2")
        Me.Rad_1P3Wx2.Name = "Rad_1P3Wx2"
        Me.Rad_1P3Wx2.TabStop = True
        Me.Rad_1P3Wx2.UseVisualStyleBackColor = True
        '
        'Rad_1P3Wx1
        '
        resources.ApplyResources(Me.Rad_1P3Wx1, "Rad_1P3Wx1")
        Me.Rad_1P3Wx1.Name = "Rad_1P3Wx1"
        Me.Rad_1P3Wx1.TabStop = True
        Me.Rad_1P3Wx1.UseVisualStyleBackColor = True
        '
        'Rad_3P3Wx2
        '
        resources.ApplyResources(Me.Rad_3P3Wx2, "Rad_3P3Wx2")
        Me.Rad_3P3Wx2.Name = "Rad_3P3Wx2"
        Me.Rad_3P3Wx2.TabStop = True
        Me.Rad_3P3Wx2.UseVisualStyleBackColor = True
        '
        'Rad_3P4W
        '
        resources.ApplyResources(Me.Rad_3P4W, "Rad_3P4W")
        Me.Rad_3P4W.Name = "Rad_3P4W"
        Me.Rad_3P4W.TabStop = True
        Me.Rad_3P4W.UseVisualStyleBackColor = True
        '
        'Rad_4A
        '
        resources.ApplyResources(Me.Rad_4A, "Rad_4A")
        Me.Rad_4A.Name = "Rad_4A"
        Me.Rad_4A.TabStop = True
        Me.Rad_4A.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Pic_4A
        '
        Me.Pic_4A.Image = My.Resources.Resources.wiring_4A
        resources.ApplyResources(Me.Pic_4A, "Pic_4A")
        Me.Pic_4A.Name = "Pic_4A"
        Me.Pic_4A.TabStop = False
        '
        'Pic_3P4W
        '
        Me.Pic_3P4W.Image = My.Resources.Resources.wiring_3P4Wx1
        resources.ApplyResources(Me.Pic_3P4W, "Pic_3P4W")
        Me.Pic_3P4W.Name = "Pic_3P4W"
        Me.Pic_3P4W.TabStop = False
        '
        'Pic_3P3Wx2
        '
        Me.Pic_3P3Wx2.Image = My.Resources.Resources.wiring_3P3Wx2
        resources.ApplyResources(Me.Pic_3P3Wx2, "Pic_3P3Wx2")
        Me.Pic_3P3Wx2.Name = "Pic_3P3Wx2"
        Me.Pic_3P3Wx2.TabStop = False
        '
        'Pic_3P3Wx1
        '
        Me.Pic_3P3Wx1.Image = My.Resources.Resources.wiring_3P3Wx1
        resources.ApplyResources(Me.Pic_3P3Wx1, "Pic_3P3Wx1")
        Me.Pic_3P3Wx1.Name = "Pic_3P3Wx1"
        Me.Pic_3P3Wx1.TabStop = False
        '
        'Pic_3P3W3A
        '
        Me.Pic_3P3W3A.Image = My.Resources.Resources.wiring_3P3W3A
        resources.ApplyResources(Me.Pic_3P3W3A, "Pic_3P3W3A")
        Me.Pic_3P3W3A.Name = "Pic_3P3W3A"
        Me.Pic_3P3W3A.TabStop = False
        '
        'Pic_1P3Wx2
        '
        Me.Pic_1P3Wx2.Image = My.Resources.Resources.wiring_1P3Wx2
        resources.ApplyResources(Me.Pic_1P3Wx2, "Pic_1P3Wx2")
        Me.Pic_1P3Wx2.Name = "Pic_1P3Wx2"
        Me.Pic_1P3Wx2.TabStop = False
        '
        'Pic_1P3Wx1
        '
        Me.Pic_1P3Wx1.Image = My.Resources.Resources.wiring_1P3Wx1
        resources.ApplyResources(Me.Pic_1P3Wx1, "Pic_1P3Wx1")
        Me.Pic_1P3Wx1.Name = "Pic_1P3Wx1"
        Me.Pic_1P3Wx1.TabStop = False
        '
        'Pic_1P2Wx4
        '
        Me.Pic_1P2Wx4.Image = My.Resources.Resources.wiring_1P2Wx4
        resources.ApplyResources(Me.Pic_1P2Wx4, "Pic_1P2Wx4")
        Me.Pic_1P2Wx4.Name = "Pic_1P2Wx4"
        Me.Pic_1P2Wx4.TabStop = False
        '
        'Pic_1P2Wx3
        '
        Me.Pic_1P2Wx3.Image = My.Resources.Resources.wiring_1P2Wx3
        resources.ApplyResources(Me.Pic_1P2Wx3, "Pic_1P2Wx3")
        Me.Pic_1P2Wx3.Name = "Pic_1P2Wx3"
        Me.Pic_1P2Wx3.TabStop = False
        '
        'Pic_1P2Wx2
        '
        Me.Pic_1P2Wx2.Image = My.Resources.Resources.wiring_1P2Wx2
        resources.ApplyResources(Me.Pic_1P2Wx2, "Pic_1P2Wx2")
        Me.Pic_1P2Wx2.Name = "Pic_1P2Wx2"
        Me.Pic_1P2Wx2.TabStop = False
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Rct_none, Me.Rct_4A, Me.Rct_3P4W, Me.Rct_3P3Wx2, Me.Rct_3P3Wx1, Me.Rct_3P3W3A, Me.Rct_1P3Wx2, Me.Rct_1P3Wx1, Me.Rct_1P2Wx3, Me.Rct_1P2Wx4, Me.Rct_1P2Wx2, Me.Rct_1P2Wx1})
        Me.ShapeContainer2.TabStop = False
        '
        'Rct_none
        '
        resources.ApplyResources(Me.Rct_none, "Rct_none")
        Me.Rct_none.Name = "Rct_none"
        '
        'Rct_4A
        '
        resources.ApplyResources(Me.Rct_4A, "Rct_4A")
        Me.Rct_4A.Name = "Rct_4A"
        '
        'Rct_3P4W
        '
        resources.ApplyResources(Me.Rct_3P4W, "Rct_3P4W")
        Me.Rct_3P4W.Name = "Rct_3P4W"
        '
        'Rct_3P3Wx2
        '
        resources.ApplyResources(Me.Rct_3P3Wx2, "Rct_3P3Wx2")
        Me.Rct_3P3Wx2.Name = "Rct_3P3Wx2"
        '
        'Rct_3P3Wx1
        '
        resources.ApplyResources(Me.Rct_3P3Wx1, "Rct_3P3Wx1")
        Me.Rct_3P3Wx1.Name = "Rct_3P3Wx1"
        '
        'Rct_3P3W3A
        '
        resources.ApplyResources(Me.Rct_3P3W3A, "Rct_3P3W3A")
        Me.Rct_3P3W3A.Name = "Rct_3P3W3A"
        '
        'Rct_1P3Wx2
        '
        resources.ApplyResources(Me.Rct_1P3Wx2, "Rct_1P3Wx2")
        Me.Rct_1P3Wx2.Name = "Rct_1P3Wx2"
        '
        'Rct_1P3Wx1
        '
        resources.ApplyResources(Me.Rct_1P3Wx1, "Rct_1P3Wx1")
        Me.Rct_1P3Wx1.Name = "Rct_1P3Wx1"
        '
        'Rct_1P2Wx3
        '
        resources.ApplyResources(Me.Rct_1P2Wx3, "Rct_1P2Wx3")
        Me.Rct_1P2Wx3.Name = "Rct_1P2Wx3"
        '
        'Rct_1P2Wx4
        '
        resources.ApplyResources(Me.Rct_1P2Wx4, "Rct_1P2Wx4")
        Me.Rct_1P2Wx4.Name = "Rct_1P2Wx4"
        '
        'Rct_1P2Wx2
        '
        resources.ApplyResources(Me.Rct_1P2Wx2, "Rct_1P2Wx2")
        Me.Rct_1P2Wx2.Name = "Rct_1P2Wx2"
        '
        'Rct_1P2Wx1
        '
        resources.ApplyResources(Me.Rct_1P2Wx1, "Rct_1P2Wx1")
        Me.Rct_1P2Wx1.Name = "Rct_1P2Wx1"
        '
        'Btn_Cancel
        '
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Btn_OK
        '
        resources.ApplyResources(Me.Btn_OK, "Btn_OK")
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'Frm_FSWIRIMG
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Pnl_WiringImg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Frm_FSWIRIMG"
        CType(Me.Pic_1P2Wx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_WiringImg.ResumeLayout(False)
        Me.Pnl_WiringImg.PerformLayout()
        CType(Me.Pic_4A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_3P4W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_3P3Wx2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_3P3Wx1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_3P3W3A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_1P3Wx2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_1P3Wx1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_1P2Wx4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_1P2Wx3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_1P2Wx2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pic_1P2Wx1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pnl_WiringImg As System.Windows.Forms.Panel
    Friend WithEvents Rad_1P2Wx2 As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_1P2Wx2 As System.Windows.Forms.PictureBox
    Friend WithEvents Rad_1P2Wx3 As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_1P2Wx3 As System.Windows.Forms.PictureBox
    Friend WithEvents Rad_1P3Wx1 As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_1P3Wx1 As System.Windows.Forms.PictureBox
    Friend WithEvents Rad_1P2Wx4 As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_1P2Wx4 As System.Windows.Forms.PictureBox
    Friend WithEvents Rad_3P4W As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_3P4W As System.Windows.Forms.PictureBox
    Friend WithEvents Rad_3P3Wx2 As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_3P3Wx2 As System.Windows.Forms.PictureBox
    Friend WithEvents Rad_3P3Wx1 As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_3P3Wx1 As System.Windows.Forms.PictureBox
    Friend WithEvents Rad_3P3W3A As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_3P3W3A As System.Windows.Forms.PictureBox
    Friend WithEvents Rad_1P3Wx2 As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_1P3Wx2 As System.Windows.Forms.PictureBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Rad_4A As System.Windows.Forms.RadioButton
    Friend WithEvents Pic_4A As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Rad_1P2Wx1 As System.Windows.Forms.RadioButton
    Private WithEvents Rct_1P2Wx1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents Rct_none As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_4A As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_3P4W As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_3P3Wx2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_3P3Wx1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_3P3W3A As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_1P3Wx2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_1P3Wx1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_1P2Wx3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_1P2Wx4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Rct_1P2Wx2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
End Class
