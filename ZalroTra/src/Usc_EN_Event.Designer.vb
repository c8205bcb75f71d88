<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_EN_Event
    Inherits System.Windows.Forms.UserControl

    'UserControl は Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_EN_Event))
        Me.Lbl_KikanUnit3 = New System.Windows.Forms.Label
        Me.Lbl_KikanUnit2 = New System.Windows.Forms.Label
        Me.Lbl_KikanUnit1 = New System.Windows.Forms.Label
        Me.Lbl_Kikan3 = New System.Windows.Forms.Label
        Me.Lbl_Kikan2 = New System.Windows.Forms.Label
        Me.Lbl_Kikan1 = New System.Windows.Forms.Label
        Me.Lbl_ValueUnit3 = New System.Windows.Forms.Label
        Me.Lbl_ValueUnit2 = New System.Windows.Forms.Label
        Me.Lbl_ValueUnit1 = New System.Windows.Forms.Label
        Me.Lbl_Value3 = New System.Windows.Forms.Label
        Me.Lbl_Value2 = New System.Windows.Forms.Label
        Me.Lbl_Value1 = New System.Windows.Forms.Label
        Me.Lbl_Count3 = New System.Windows.Forms.Label
        Me.Lbl_Count2 = New System.Windows.Forms.Label
        Me.Lbl_Count1 = New System.Windows.Forms.Label
        Me.Lbl_Page = New System.Windows.Forms.Label
        Me.Lbl_DataTtl3 = New System.Windows.Forms.Label
        Me.Lbl_DataTtl2 = New System.Windows.Forms.Label
        Me.Lbl_DataTtl1 = New System.Windows.Forms.Label
        Me.Lbl_KikanTtl = New System.Windows.Forms.Label
        Me.Lbl_ValueTtl = New System.Windows.Forms.Label
        Me.Lbl_CountTtl = New System.Windows.Forms.Label
        Me.Lbl_Ttl = New System.Windows.Forms.Label
        Me.Lbl_No = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Lbl_KikanUnit3
        '
        resources.ApplyResources(Me.Lbl_KikanUnit3, "Lbl_KikanUnit3")
        Me.Lbl_KikanUnit3.Name = "Lbl_KikanUnit3"
        '
        'Lbl_KikanUnit2
        '
        resources.ApplyResources(Me.Lbl_KikanUnit2, "Lbl_KikanUnit2")
        Me.Lbl_KikanUnit2.Name = "Lbl_KikanUnit2"
        '
        'Lbl_KikanUnit1
        '
        resources.ApplyResources(Me.Lbl_KikanUnit1, "Lbl_KikanUnit1")
        Me.Lbl_KikanUnit1.Name = "Lbl_KikanUnit1"
        '
        'Lbl_Kikan3
        '
        resources.ApplyResources(Me.Lbl_Kikan3, "Lbl_Kikan3")
        Me.Lbl_Kikan3.Name = "Lbl_Kikan3"
        '
        'Lbl_Kikan2
        '
        resources.ApplyResources(Me.Lbl_Kikan2, "Lbl_Kikan2")
        Me.Lbl_Kikan2.Name = "Lbl_Kikan2"
        '
        'Lbl_Kikan1
        '
        resources.ApplyResources(Me.Lbl_Kikan1, "Lbl_Kikan1")
        Me.Lbl_Kikan1.Name = "Lbl_Kikan1"
        '
        'Lbl_ValueUnit3
        '
        resources.ApplyResources(Me.Lbl_ValueUnit3, "Lbl_ValueUnit3")
        Me.Lbl_ValueUnit3.Name = "Lbl_ValueUnit3"
        '
        'Lbl_ValueUnit2
        '
        resources.ApplyResources(Me.Lbl_ValueUnit2, "Lbl_ValueUnit2")
        Me.Lbl_ValueUnit2.Name = "Lbl_ValueUnit2"
        '
        'Lbl_ValueUnit1
        '
        resources.ApplyResources(Me.Lbl_ValueUnit1, "Lbl_ValueUnit1")
        Me.Lbl_ValueUnit1.Name = "Lbl_ValueUnit1"
        '
        'Lbl_Value3
        '
        resources.ApplyResources(Me.Lbl_Value3, "Lbl_Value3")
        Me.Lbl_Value3.Name = "Lbl_Value3"
        '
        'Lbl_Value2
        '
        resources.ApplyResources(Me.Lbl_Value2, "Lbl_Value2")
        Me.Lbl_Value2.Name = "Lbl_Value2"
        '
        'Lbl_Value1
        '
        resources.ApplyResources(Me.Lbl_Value1, "Lbl_Value1")
        Me.Lbl_Value1.Name = "Lbl_Value1"
        '
        'Lbl_Count3
        '
        resources.ApplyResources(Me.Lbl_Count3, "Lbl_Count3")
        Me.Lbl_Count3.Name = "Lbl_Count3"
        '
        'Lbl_Count2
        '
        resources.ApplyResources(Me.Lbl_Count2, "Lbl_Count2")
        Me.Lbl_Count2.Name = "Lbl_Count2"
        '
        'Lbl_Count1
        '
        resources.ApplyResources(Me.Lbl_Count1, "Lbl_Count1")
        Me.Lbl_Count1.Name = "Lbl_Count1"
        '
        'Lbl_Page
        '
        resources.ApplyResources(Me.Lbl_Page, "Lbl_Page")
        Me.Lbl_Page.Name = "Lbl_Page"
        '
        'Lbl_DataTtl3
        '
        resources.ApplyResources(Me.Lbl_DataTtl3, "Lbl_DataTtl3")
        Me.Lbl_DataTtl3.Name = "Lbl_DataTtl3"
        '
        'Lbl_DataTtl2
        '
        resources.ApplyResources(Me.Lbl_DataTtl2, "Lbl_DataTtl2")
        Me.Lbl_DataTtl2.Name = "Lbl_DataTtl2"
        '
        'Lbl_DataTtl1
        '
        resources.ApplyResources(Me.Lbl_DataTtl1, "Lbl_DataTtl1")
        Me.Lbl_DataTtl1.Name = "Lbl_DataTtl1"
        '
        'Lbl_KikanTtl
        '
        resources.ApplyResources(Me.Lbl_KikanTtl, "Lbl_KikanTtl")
        Me.Lbl_KikanTtl.Name = "Lbl_KikanTtl"
        '
        'Lbl_ValueTtl
        '
        resources.ApplyResources(Me.Lbl_ValueTtl, "Lbl_ValueTtl")
        Me.Lbl_ValueTtl.Name = "Lbl_ValueTtl"
        '
        'Lbl_CountTtl
        '
        resources.ApplyResources(Me.Lbl_CountTtl, "Lbl_CountTtl")
        Me.Lbl_CountTtl.Name = "Lbl_CountTtl"
        '
        'Lbl_Ttl
        '
        resources.ApplyResources(Me.Lbl_Ttl, "Lbl_Ttl")
        Me.Lbl_Ttl.Name = "Lbl_Ttl"
        '
        'Lbl_No
        '
        resources.ApplyResources(Me.Lbl_No, "Lbl_No")
        Me.Lbl_No.Name = "Lbl_No"
        '
        'Usc_EN_Event
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_KikanUnit3)
        Me.Controls.Add(Me.Lbl_KikanUnit2)
        Me.Controls.Add(Me.Lbl_No)
        Me.Controls.Add(Me.Lbl_KikanUnit1)
        Me.Controls.Add(Me.Lbl_Ttl)
        Me.Controls.Add(Me.Lbl_Kikan3)
        Me.Controls.Add(Me.Lbl_CountTtl)
        Me.Controls.Add(Me.Lbl_Kikan2)
        Me.Controls.Add(Me.Lbl_ValueTtl)
        Me.Controls.Add(Me.Lbl_Kikan1)
        Me.Controls.Add(Me.Lbl_KikanTtl)
        Me.Controls.Add(Me.Lbl_ValueUnit3)
        Me.Controls.Add(Me.Lbl_DataTtl1)
        Me.Controls.Add(Me.Lbl_ValueUnit2)
        Me.Controls.Add(Me.Lbl_DataTtl2)
        Me.Controls.Add(Me.Lbl_ValueUnit1)
        Me.Controls.Add(Me.Lbl_DataTtl3)
        Me.Controls.Add(Me.Lbl_Value3)
        Me.Controls.Add(Me.Lbl_Page)
        Me.Controls.Add(Me.Lbl_Value2)
        Me.Controls.Add(Me.Lbl_Count1)
        Me.Controls.Add(Me.Lbl_Value1)
        Me.Controls.Add(Me.Lbl_Count2)
        Me.Controls.Add(Me.Lbl_Count3)
        Me.Name = "Usc_EN_Event"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Lbl_KikanUnit3 As System.Windows.Forms.Label
    Public WithEvents Lbl_KikanUnit2 As System.Windows.Forms.Label
    Public WithEvents Lbl_KikanUnit1 As System.Windows.Forms.Label
    Public WithEvents Lbl_Kikan3 As System.Windows.Forms.Label
    Public WithEvents Lbl_Kikan2 As System.Windows.Forms.Label
    Public WithEvents Lbl_Kikan1 As System.Windows.Forms.Label
    Public WithEvents Lbl_ValueUnit3 As System.Windows.Forms.Label
    Public WithEvents Lbl_ValueUnit2 As System.Windows.Forms.Label
    Public WithEvents Lbl_ValueUnit1 As System.Windows.Forms.Label
    Public WithEvents Lbl_Value3 As System.Windows.Forms.Label
    Public WithEvents Lbl_Value2 As System.Windows.Forms.Label
    Public WithEvents Lbl_Value1 As System.Windows.Forms.Label
    Public WithEvents Lbl_Count3 As System.Windows.Forms.Label
    Public WithEvents Lbl_Count2 As System.Windows.Forms.Label
    Public WithEvents Lbl_Count1 As System.Windows.Forms.Label
    Public WithEvents Lbl_Page As System.Windows.Forms.Label
    Public WithEvents Lbl_DataTtl3 As System.Windows.Forms.Label
    Public WithEvents Lbl_DataTtl2 As System.Windows.Forms.Label
    Public WithEvents Lbl_DataTtl1 As System.Windows.Forms.Label
    Public WithEvents Lbl_KikanTtl As System.Windows.Forms.Label
    Public WithEvents Lbl_ValueTtl As System.Windows.Forms.Label
    Public WithEvents Lbl_CountTtl As System.Windows.Forms.Label
    Public WithEvents Lbl_Ttl As System.Windows.Forms.Label
    Public WithEvents Lbl_No As System.Windows.Forms.Label

End Class
