<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSENPRCONF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSENPRCONF))
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.Txt_Head_L = New System.Windows.Forms.TextBox
        Me.Lbl_Footer = New System.Windows.Forms.Label
        Me.Lbl_Header = New System.Windows.Forms.Label
        Me.Txt_Foot_L = New System.Windows.Forms.TextBox
        Me.Txt_Foot_C = New System.Windows.Forms.TextBox
        Me.Txt_Head_C = New System.Windows.Forms.TextBox
        Me.Txt_Foot_R = New System.Windows.Forms.TextBox
        Me.Txt_Head_R = New System.Windows.Forms.TextBox
        Me.Pic_HeadImg_L = New System.Windows.Forms.PictureBox
        Me.Pic_HeadImg_C = New System.Windows.Forms.PictureBox
        Me.Pic_HeadImg_R = New System.Windows.Forms.PictureBox
        Me.Pic_FootImg_L = New System.Windows.Forms.PictureBox
        Me.Pic_FootImg_C = New System.Windows.Forms.PictureBox
        Me.Pic_FootImg_R = New System.Windows.Forms.PictureBox
        Me.Lbl_Event = New System.Windows.Forms.Label
        Me.Lbl_ParenE1 = New System.Windows.Forms.Label
        Me.Lbl_Event_To_HMS = New System.Windows.Forms.Label
        Me.Lbl_Event_To_YMD = New System.Windows.Forms.Label
        Me.Lbl_Hyphen2 = New System.Windows.Forms.Label
        Me.Lbl_Event_From_HMS = New System.Windows.Forms.Label
        Me.Lbl_Event_From_YMD = New System.Windows.Forms.Label
        Me.Lbl_ParenS1 = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_To_HMS = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_To_YMD = New System.Windows.Forms.Label
        Me.Lbl_Hyphen1 = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_From_HMS = New System.Windows.Forms.Label
        Me.Lbl_DataKikan_From_YMD = New System.Windows.Forms.Label
        Me.Lbl_DataKikan = New System.Windows.Forms.Label
        CType(Me.Pic_HeadImg_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_HeadImg_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_HeadImg_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_FootImg_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_FootImg_C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_FootImg_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Cancel
        '
        resources.ApplyResources(Me.Btn_Cancel, "Btn_Cancel")
        Me.Btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancel.Name = "Btn_Cancel"
        '
        'Btn_OK
        '
        resources.ApplyResources(Me.Btn_OK, "Btn_OK")
        Me.Btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Btn_OK.Name = "Btn_OK"
        '
        'Txt_Head_L
        '
        resources.ApplyResources(Me.Txt_Head_L, "Txt_Head_L")
        Me.Txt_Head_L.Name = "Txt_Head_L"
        '
        'Lbl_Footer
        '
        resources.ApplyResources(Me.Lbl_Footer, "Lbl_Footer")
        Me.Lbl_Footer.Name = "Lbl_Footer"
        '
        'Lbl_Header
        '
        resources.ApplyResources(Me.Lbl_Header, "Lbl_Header")
        Me.Lbl_Header.Name = "Lbl_Header"
        '
        'Txt_Foot_L
        '
        resources.ApplyResources(Me.Txt_Foot_L, "Txt_Foot_L")
        Me.Txt_Foot_L.Name = "Txt_Foot_L"
        '
        'Txt_Foot_C
        '
        resources.ApplyResources(Me.Txt_Foot_C, "Txt_Foot_C")
        Me.Txt_Foot_C.Name = "Txt_Foot_C"
        '
        'Txt_Head_C
        '
        resources.ApplyResources(Me.Txt_Head_C, "Txt_Head_C")
        Me.Txt_Head_C.Name = "Txt_Head_C"
        '
        'Txt_Foot_R
        '
        resources.ApplyResources(Me.Txt_Foot_R, "Txt_Foot_R")
        Me.Txt_Foot_R.Name = "Txt_Foot_R"
        '
        'Txt_Head_R
        '
        resources.ApplyResources(Me.Txt_Head_R, "Txt_Head_R")
        Me.Txt_Head_R.Name = "Txt_Head_R"
        '
        'Pic_HeadImg_L
        '
        Me.Pic_HeadImg_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_HeadImg_L, "Pic_HeadImg_L")
        Me.Pic_HeadImg_L.Name = "Pic_HeadImg_L"
        Me.Pic_HeadImg_L.TabStop = False
        '
        'Pic_HeadImg_C
        '
        Me.Pic_HeadImg_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_HeadImg_C, "Pic_HeadImg_C")
        Me.Pic_HeadImg_C.Name = "Pic_HeadImg_C"
        Me.Pic_HeadImg_C.TabStop = False
        '
        'Pic_HeadImg_R
        '
        Me.Pic_HeadImg_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_HeadImg_R, "Pic_HeadImg_R")
        Me.Pic_HeadImg_R.Name = "Pic_HeadImg_R"
        Me.Pic_HeadImg_R.TabStop = False
        '
        'Pic_FootImg_L
        '
        Me.Pic_FootImg_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_FootImg_L, "Pic_FootImg_L")
        Me.Pic_FootImg_L.Name = "Pic_FootImg_L"
        Me.Pic_FootImg_L.TabStop = False
        '
        'Pic_FootImg_C
        '
        Me.Pic_FootImg_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_FootImg_C, "Pic_FootImg_C")
        Me.Pic_FootImg_C.Name = "Pic_FootImg_C"
        Me.Pic_FootImg_C.TabStop = False
        '
        'Pic_FootImg_R
        '
        Me.Pic_FootImg_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Pic_FootImg_R, "Pic_FootImg_R")
        Me.Pic_FootImg_R.Name = "Pic_FootImg_R"
        Me.Pic_FootImg_R.TabStop = False
        '
        'Lbl_Event
        '
        resources.ApplyResources(Me.Lbl_Event, "Lbl_Event")
        Me.Lbl_Event.Name = "Lbl_Event"
        '
        'Lbl_ParenE1
        '
        resources.ApplyResources(Me.Lbl_ParenE1, "Lbl_ParenE1")
        Me.Lbl_ParenE1.Name = "Lbl_ParenE1"
        '
        'Lbl_Event_To_HMS
        '
        resources.ApplyResources(Me.Lbl_Event_To_HMS, "Lbl_Event_To_HMS")
        Me.Lbl_Event_To_HMS.Name = "Lbl_Event_To_HMS"
        '
        'Lbl_Event_To_YMD
        '
        resources.ApplyResources(Me.Lbl_Event_To_YMD, "Lbl_Event_To_YMD")
        Me.Lbl_Event_To_YMD.Name = "Lbl_Event_To_YMD"
        '
        'Lbl_Hyphen2
        '
        resources.ApplyResources(Me.Lbl_Hyphen2, "Lbl_Hyphen2")
        Me.Lbl_Hyphen2.Name = "Lbl_Hyphen2"
        '
        'Lbl_Event_From_HMS
        '
        resources.ApplyResources(Me.Lbl_Event_From_HMS, "Lbl_Event_From_HMS")
        Me.Lbl_Event_From_HMS.Name = "Lbl_Event_From_HMS"
        '
        'Lbl_Event_From_YMD
        '
        resources.ApplyResources(Me.Lbl_Event_From_YMD, "Lbl_Event_From_YMD")
        Me.Lbl_Event_From_YMD.Name = "Lbl_Event_From_YMD"
        '
        'Lbl_ParenS1
        '
        resources.ApplyResources(Me.Lbl_ParenS1, "Lbl_ParenS1")
        Me.Lbl_ParenS1.Name = "Lbl_ParenS1"
        '
        'Lbl_DataKikan_To_HMS
        '
        resources.ApplyResources(Me.Lbl_DataKikan_To_HMS, "Lbl_DataKikan_To_HMS")
        Me.Lbl_DataKikan_To_HMS.Name = "Lbl_DataKikan_To_HMS"
        '
        'Lbl_DataKikan_To_YMD
        '
        resources.ApplyResources(Me.Lbl_DataKikan_To_YMD, "Lbl_DataKikan_To_YMD")
        Me.Lbl_DataKikan_To_YMD.Name = "Lbl_DataKikan_To_YMD"
        '
        'Lbl_Hyphen1
        '
        resources.ApplyResources(Me.Lbl_Hyphen1, "Lbl_Hyphen1")
        Me.Lbl_Hyphen1.Name = "Lbl_Hyphen1"
        '
        'Lbl_DataKikan_From_HMS
        '
        resources.ApplyResources(Me.Lbl_DataKikan_From_HMS, "Lbl_DataKikan_From_HMS")
        Me.Lbl_DataKikan_From_HMS.Name = "Lbl_DataKikan_From_HMS"
        '
        'Lbl_DataKikan_From_YMD
        '
        resources.ApplyResources(Me.Lbl_DataKikan_From_YMD, "Lbl_DataKikan_From_YMD")
        Me.Lbl_DataKikan_From_YMD.Name = "Lbl_DataKikan_From_YMD"
        '
        'Lbl_DataKikan
        '
        resources.ApplyResources(Me.Lbl_DataKikan, "Lbl_DataKikan")
        Me.Lbl_DataKikan.Name = "Lbl_DataKikan"
        '
        'Frm_FSENPRCONF
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pic_FootImg_R)
        Me.Controls.Add(Me.Pic_FootImg_C)
        Me.Controls.Add(Me.Pic_FootImg_L)
        Me.Controls.Add(Me.Pic_HeadImg_R)
        Me.Controls.Add(Me.Pic_HeadImg_C)
        Me.Controls.Add(Me.Pic_HeadImg_L)
        Me.Controls.Add(Me.Lbl_Event)
        Me.Controls.Add(Me.Lbl_ParenE1)
        Me.Controls.Add(Me.Lbl_Event_To_HMS)
        Me.Controls.Add(Me.Lbl_Event_To_YMD)
        Me.Controls.Add(Me.Lbl_Hyphen2)
        Me.Controls.Add(Me.Lbl_Event_From_HMS)
        Me.Controls.Add(Me.Lbl_Event_From_YMD)
        Me.Controls.Add(Me.Lbl_ParenS1)
        Me.Controls.Add(Me.Lbl_DataKikan_To_HMS)
        Me.Controls.Add(Me.Lbl_DataKikan_To_YMD)
        Me.Controls.Add(Me.Lbl_Hyphen1)
        Me.Controls.Add(Me.Lbl_DataKikan_From_HMS)
        Me.Controls.Add(Me.Lbl_DataKikan_From_YMD)
        Me.Controls.Add(Me.Lbl_DataKikan)
        Me.Controls.Add(Me.Btn_OK)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.Controls.Add(Me.Txt_Foot_R)
        Me.Controls.Add(Me.Txt_Head_R)
        Me.Controls.Add(Me.Txt_Foot_C)
        Me.Controls.Add(Me.Txt_Head_C)
        Me.Controls.Add(Me.Txt_Foot_L)
        Me.Controls.Add(Me.Lbl_Footer)
        Me.Controls.Add(Me.Lbl_Header)
        Me.Controls.Add(Me.Txt_Head_L)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSENPRCONF"
        Me.ShowInTaskbar = False
        CType(Me.Pic_HeadImg_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_HeadImg_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_HeadImg_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_FootImg_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_FootImg_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_FootImg_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Lbl_Footer As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header As System.Windows.Forms.Label
    Public WithEvents Txt_Head_L As System.Windows.Forms.TextBox
    Public WithEvents Txt_Foot_L As System.Windows.Forms.TextBox
    Public WithEvents Txt_Foot_C As System.Windows.Forms.TextBox
    Public WithEvents Txt_Head_C As System.Windows.Forms.TextBox
    Public WithEvents Txt_Foot_R As System.Windows.Forms.TextBox
    Public WithEvents Txt_Head_R As System.Windows.Forms.TextBox
    Friend WithEvents Pic_HeadImg_L As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_HeadImg_C As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_HeadImg_R As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_FootImg_L As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_FootImg_C As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_FootImg_R As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_Hyphen1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataKikan As System.Windows.Forms.Label
    Public WithEvents Lbl_Event As System.Windows.Forms.Label
    Public WithEvents Lbl_ParenE1 As System.Windows.Forms.Label
    Public WithEvents Lbl_Event_To_HMS As System.Windows.Forms.Label
    Public WithEvents Lbl_Event_To_YMD As System.Windows.Forms.Label
    Public WithEvents Lbl_Hyphen2 As System.Windows.Forms.Label
    Public WithEvents Lbl_Event_From_HMS As System.Windows.Forms.Label
    Public WithEvents Lbl_Event_From_YMD As System.Windows.Forms.Label
    Public WithEvents Lbl_ParenS1 As System.Windows.Forms.Label
    Public WithEvents Lbl_DataKikan_To_HMS As System.Windows.Forms.Label
    Public WithEvents Lbl_DataKikan_To_YMD As System.Windows.Forms.Label
    Public WithEvents Lbl_DataKikan_From_HMS As System.Windows.Forms.Label
    Public WithEvents Lbl_DataKikan_From_YMD As System.Windows.Forms.Label
End Class
