<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSDLEGRA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLEGRA))
        Me.Btn_Ok = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.Tab_Main = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA1 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA2 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA3 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA4 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA5 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA6 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA7 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA8 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA9 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA10 = New ZalroTra.Usc_FSDLEGRA()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.Usc_FSDLEGRA11 = New ZalroTra.Usc_FSDLEGRA()
        Me.Btn_Initialize = New System.Windows.Forms.Button()
        Me.Tab_Main.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.SuspendLayout()
        'Btn_Ok
        resources.ApplyResources(Me.Btn_Ok, "Btn_Ok")
        Me.Btn_Ok.Name = "Btn_Ok"
        'Btn_Cancel
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Name = "Btn_Cancel"
        'Tab_Main
        resources.ApplyResources(Me.Tab_Main, "Tab_Main")
        Me.Tab_Main.Controls.Add(Me.TabPage1)
        Me.Tab_Main.Controls.Add(Me.TabPage2)
        Me.Tab_Main.Controls.Add(Me.TabPage3)
        Me.Tab_Main.Controls.Add(Me.TabPage4)
        Me.Tab_Main.Controls.Add(Me.TabPage5)
        Me.Tab_Main.Controls.Add(Me.TabPage6)
        Me.Tab_Main.Controls.Add(Me.TabPage7)
        Me.Tab_Main.Controls.Add(Me.TabPage8)
        Me.Tab_Main.Controls.Add(Me.TabPage9)
        Me.Tab_Main.Controls.Add(Me.TabPage10)
        Me.Tab_Main.Controls.Add(Me.TabPage11)
        Me.Tab_Main.Name = "Tab_Main"
        Me.Tab_Main.SelectedIndex = 0
        'TabPage1
        Me.TabPage1.Controls.Add(Me.Usc_FSDLEGRA1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA1
        Me.Usc_FSDLEGRA1.CallMdi = Nothing
        Me.Usc_FSDLEGRA1.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA1, "Usc_FSDLEGRA1")
        Me.Usc_FSDLEGRA1.Name = "Usc_FSDLEGRA1"
        Me.Usc_FSDLEGRA1.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA1.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage2
        Me.TabPage2.Controls.Add(Me.Usc_FSDLEGRA2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA2
        Me.Usc_FSDLEGRA2.CallMdi = Nothing
        Me.Usc_FSDLEGRA2.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA2, "Usc_FSDLEGRA2")
        Me.Usc_FSDLEGRA2.Name = "Usc_FSDLEGRA2"
        Me.Usc_FSDLEGRA2.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA2.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage3
        Me.TabPage3.Controls.Add(Me.Usc_FSDLEGRA3)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA3
        Me.Usc_FSDLEGRA3.CallMdi = Nothing
        Me.Usc_FSDLEGRA3.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA3, "Usc_FSDLEGRA3")
        Me.Usc_FSDLEGRA3.Name = "Usc_FSDLEGRA3"
        Me.Usc_FSDLEGRA3.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA3.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage4
        Me.TabPage4.Controls.Add(Me.Usc_FSDLEGRA4)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA4
        Me.Usc_FSDLEGRA4.CallMdi = Nothing
        Me.Usc_FSDLEGRA4.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA4, "Usc_FSDLEGRA4")
        Me.Usc_FSDLEGRA4.Name = "Usc_FSDLEGRA4"
        Me.Usc_FSDLEGRA4.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA4.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage5
        Me.TabPage5.Controls.Add(Me.Usc_FSDLEGRA5)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA5
        Me.Usc_FSDLEGRA5.CallMdi = Nothing
        Me.Usc_FSDLEGRA5.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA5, "Usc_FSDLEGRA5")
        Me.Usc_FSDLEGRA5.Name = "Usc_FSDLEGRA5"
        Me.Usc_FSDLEGRA5.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA5.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage6
        Me.TabPage6.Controls.Add(Me.Usc_FSDLEGRA6)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA6
        Me.Usc_FSDLEGRA6.CallMdi = Nothing
        Me.Usc_FSDLEGRA6.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA6, "Usc_FSDLEGRA6")
        Me.Usc_FSDLEGRA6.Name = "Usc_FSDLEGRA6"
        Me.Usc_FSDLEGRA6.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA6.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage7
        Me.TabPage7.Controls.Add(Me.Usc_FSDLEGRA7)
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA7
        Me.Usc_FSDLEGRA7.CallMdi = Nothing
        Me.Usc_FSDLEGRA7.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA7, "Usc_FSDLEGRA7")
        Me.Usc_FSDLEGRA7.Name = "Usc_FSDLEGRA7"
        Me.Usc_FSDLEGRA7.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA7.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage8
        Me.TabPage8.Controls.Add(Me.Usc_FSDLEGRA8)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA8
        Me.Usc_FSDLEGRA8.CallMdi = Nothing
        Me.Usc_FSDLEGRA8.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA8, "Usc_FSDLEGRA8")
        Me.Usc_FSDLEGRA8.Name = "Usc_FSDLEGRA8"
        Me.Usc_FSDLEGRA8.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA8.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage9
        Me.TabPage9.Controls.Add(Me.Usc_FSDLEGRA9)
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA9
        Me.Usc_FSDLEGRA9.CallMdi = Nothing
        Me.Usc_FSDLEGRA9.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA9, "Usc_FSDLEGRA9")
        Me.Usc_FSDLEGRA9.Name = "Usc_FSDLEGRA9"
        Me.Usc_FSDLEGRA9.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA9.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage10
        Me.TabPage10.Controls.Add(Me.Usc_FSDLEGRA10)
        resources.ApplyResources(Me.TabPage10, "TabPage10")
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA10
        Me.Usc_FSDLEGRA10.CallMdi = Nothing
        Me.Usc_FSDLEGRA10.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA10, "Usc_FSDLEGRA10")
        Me.Usc_FSDLEGRA10.Name = "Usc_FSDLEGRA10"
        Me.Usc_FSDLEGRA10.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA10.Wiring = My.Resources.Resources.ConstFolderWinV2
        'TabPage11
        Me.TabPage11.Controls.Add(Me.Usc_FSDLEGRA11)
        resources.ApplyResources(Me.TabPage11, "TabPage11")
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.UseVisualStyleBackColor = True
        'Usc_FSDLEGRA11
        Me.Usc_FSDLEGRA11.CallMdi = Nothing
        Me.Usc_FSDLEGRA11.Category = Nothing
        resources.ApplyResources(Me.Usc_FSDLEGRA11, "Usc_FSDLEGRA11")
        Me.Usc_FSDLEGRA11.Name = "Usc_FSDLEGRA11"
        Me.Usc_FSDLEGRA11.SubCategoryCode = Nothing
        Me.Usc_FSDLEGRA11.Wiring = My.Resources.Resources.ConstFolderWinV2
        'Btn_Initialize
        resources.ApplyResources(Me.Btn_Initialize, "Btn_Initialize")
        Me.Btn_Initialize.Name = "Btn_Initialize"
        'Frm_FSDLEGRA
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.Controls.Add(Me.Btn_Initialize)
        Me.Controls.Add(Me.Tab_Main)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLEGRA"
        Me.ShowInTaskbar = False
        Me.Tab_Main.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Ok As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Tab_Main As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Btn_Initialize As System.Windows.Forms.Button
    Friend WithEvents Usc_FSDLEGRA1 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA2 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA3 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA4 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA5 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA6 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA7 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents Usc_FSDLEGRA8 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA9 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA10 As ZalroTra.Usc_FSDLEGRA
    Friend WithEvents Usc_FSDLEGRA11 As ZalroTra.Usc_FSDLEGRA
End Class
