<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Usc_Interval
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Usc_Interval))
        Me.Lbl_Line4 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Row6 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Row5 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Row4 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Row3 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Row2 = New System.Windows.Forms.Label()
        Me.Lbl_Row6_Col4 = New System.Windows.Forms.Label()
        Me.Lbl_Row6_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Row6_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Row6_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Row5_Col4 = New System.Windows.Forms.Label()
        Me.Lbl_Row5_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Row5_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Row5_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Row4_Col4 = New System.Windows.Forms.Label()
        Me.Lbl_Row4_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Row4_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Row4_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Row3_Col4 = New System.Windows.Forms.Label()
        Me.Lbl_Row3_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Row3_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Row3_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Row2_Col4 = New System.Windows.Forms.Label()
        Me.Lbl_Row2_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Row2_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Row2_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Row1_Col4 = New System.Windows.Forms.Label()
        Me.Lbl_Row1_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Row1_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Row1_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Row1 = New System.Windows.Forms.Label()
        Me.Lbl_Youkyukikan = New System.Windows.Forms.Label()
        Me.Lbl_Period_Range = New System.Windows.Forms.Label()
        Me.Lbl_Period_From_HMS = New System.Windows.Forms.Label()
        Me.Lbl_Line3 = New System.Windows.Forms.Label()
        Me.Lbl_Line2 = New System.Windows.Forms.Label()
        Me.Lbl_Period_To_HMS = New System.Windows.Forms.Label()
        Me.Lbl_Period_From_YMD = New System.Windows.Forms.Label()
        Me.Lbl_Period_To_YMD = New System.Windows.Forms.Label()
        Me.Lbl_Header_Col4 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Result_Col4 = New System.Windows.Forms.Label()
        Me.Lbl_Result_Col3 = New System.Windows.Forms.Label()
        Me.Lbl_Result_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Col2 = New System.Windows.Forms.Label()
        Me.Lbl_Header_Col1 = New System.Windows.Forms.Label()
        Me.Lbl_Header = New System.Windows.Forms.Label()
        Me.Lbl_Hantei = New System.Windows.Forms.Label()
        Me.Lbl_ShikenKikan = New System.Windows.Forms.Label()
        Me.Lbl_Row4_Col4_Chk = New System.Windows.Forms.Label()
        Me.Lbl_Row2_Col4_Chk = New System.Windows.Forms.Label()
        Me.Lbl_Row3_Col4_Chk = New System.Windows.Forms.Label()
        Me.Lbl_Row4_Col3_Chk = New System.Windows.Forms.Label()
        Me.Lbl_Row2_Col3_Chk = New System.Windows.Forms.Label()
        Me.Lbl_Row3_Col3_Chk = New System.Windows.Forms.Label()
        Me.Lbl_Row4_Col2_Chk = New System.Windows.Forms.Label()
        Me.Lbl_Row2_Col2_Chk = New System.Windows.Forms.Label()
        Me.Lbl_Row3_Col2_Chk = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Lbl_Line4
        '
        Me.Lbl_Line4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Line4, "Lbl_Line4")
        Me.Lbl_Line4.Name = "Lbl_Line4"
        '
        'Lbl_Header_Row6
        '
        resources.ApplyResources(Me.Lbl_Header_Row6, "Lbl_Header_Row6")
        Me.Lbl_Header_Row6.Name = "Lbl_Header_Row6"
        '
        'Lbl_Header_Row5
        '
        resources.ApplyResources(Me.Lbl_Header_Row5, "Lbl_Header_Row5")
        Me.Lbl_Header_Row5.Name = "Lbl_Header_Row5"
        '
        'Lbl_Header_Row4
        '
        resources.ApplyResources(Me.Lbl_Header_Row4, "Lbl_Header_Row4")
        Me.Lbl_Header_Row4.Name = "Lbl_Header_Row4"
        '
        'Lbl_Header_Row3
        '
        resources.ApplyResources(Me.Lbl_Header_Row3, "Lbl_Header_Row3")
        Me.Lbl_Header_Row3.Name = "Lbl_Header_Row3"
        '
        'Lbl_Header_Row2
        '
        resources.ApplyResources(Me.Lbl_Header_Row2, "Lbl_Header_Row2")
        Me.Lbl_Header_Row2.Name = "Lbl_Header_Row2"
        '
        'Lbl_Row6_Col4
        '
        resources.ApplyResources(Me.Lbl_Row6_Col4, "Lbl_Row6_Col4")
        Me.Lbl_Row6_Col4.Name = "Lbl_Row6_Col4"
        '
        'Lbl_Row6_Col3
        '
        resources.ApplyResources(Me.Lbl_Row6_Col3, "Lbl_Row6_Col3")
        Me.Lbl_Row6_Col3.Name = "Lbl_Row6_Col3"
        '
        'Lbl_Row6_Col2
        '
        resources.ApplyResources(Me.Lbl_Row6_Col2, "Lbl_Row6_Col2")
        Me.Lbl_Row6_Col2.Name = "Lbl_Row6_Col2"
        '
        'Lbl_Row6_Col1
        '
        resources.ApplyResources(Me.Lbl_Row6_Col1, "Lbl_Row6_Col1")
        Me.Lbl_Row6_Col1.Name = "Lbl_Row6_Col1"
        '
        'Lbl_Row5_Col4
        '
        resources.ApplyResources(Me.Lbl_Row5_Col4, "Lbl_Row5_Col4")
        Me.Lbl_Row5_Col4.Name = "Lbl_Row5_Col4"
        '
        'Lbl_Row5_Col3
        '
        resources.ApplyResources(Me.Lbl_Row5_Col3, "Lbl_Row5_Col3")
        Me.Lbl_Row5_Col3.Name = "Lbl_Row5_Col3"
        '
        'Lbl_Row5_Col2
        '
        resources.ApplyResources(Me.Lbl_Row5_Col2, "Lbl_Row5_Col2")
        Me.Lbl_Row5_Col2.Name = "Lbl_Row5_Col2"
        '
        'Lbl_Row5_Col1
        '
        resources.ApplyResources(Me.Lbl_Row5_Col1, "Lbl_Row5_Col1")
        Me.Lbl_Row5_Col1.Name = "Lbl_Row5_Col1"
        '
        'Lbl_Row4_Col4
        '
        resources.ApplyResources(Me.Lbl_Row4_Col4, "Lbl_Row4_Col4")
        Me.Lbl_Row4_Col4.Name = "Lbl_Row4_Col4"
        '
        'Lbl_Row4_Col3
        '
        resources.ApplyResources(Me.Lbl_Row4_Col3, "Lbl_Row4_Col3")
        Me.Lbl_Row4_Col3.Name = "Lbl_Row4_Col3"
        '
        'Lbl_Row4_Col2
        '
        resources.ApplyResources(Me.Lbl_Row4_Col2, "Lbl_Row4_Col2")
        Me.Lbl_Row4_Col2.Name = "Lbl_Row4_Col2"
        '
        'Lbl_Row4_Col1
        '
        resources.ApplyResources(Me.Lbl_Row4_Col1, "Lbl_Row4_Col1")
        Me.Lbl_Row4_Col1.Name = "Lbl_Row4_Col1"
        '
        'Lbl_Row3_Col4
        '
        resources.ApplyResources(Me.Lbl_Row3_Col4, "Lbl_Row3_Col4")
        Me.Lbl_Row3_Col4.Name = "Lbl_Row3_Col4"
        '
        'Lbl_Row3_Col3
        '
        resources.ApplyResources(Me.Lbl_Row3_Col3, "Lbl_Row3_Col3")
        Me.Lbl_Row3_Col3.Name = "Lbl_Row3_Col3"
        '
        'Lbl_Row3_Col2
        '
        resources.ApplyResources(Me.Lbl_Row3_Col2, "Lbl_Row3_Col2")
        Me.Lbl_Row3_Col2.Name = "Lbl_Row3_Col2"
        '
        'Lbl_Row3_Col1
        '
        resources.ApplyResources(Me.Lbl_Row3_Col1, "Lbl_Row3_Col1")
        Me.Lbl_Row3_Col1.Name = "Lbl_Row3_Col1"
        '
        'Lbl_Row2_Col4
        '
        resources.ApplyResources(Me.Lbl_Row2_Col4, "Lbl_Row2_Col4")
        Me.Lbl_Row2_Col4.Name = "Lbl_Row2_Col4"
        '
        'Lbl_Row2_Col3
        '
        resources.ApplyResources(Me.Lbl_Row2_Col3, "Lbl_Row2_Col3")
        Me.Lbl_Row2_Col3.Name = "Lbl_Row2_Col3"
        '
        'Lbl_Row2_Col2
        '
        resources.ApplyResources(Me.Lbl_Row2_Col2, "Lbl_Row2_Col2")
        Me.Lbl_Row2_Col2.Name = "Lbl_Row2_Col2"
        '
        'Lbl_Row2_Col1
        '
        resources.ApplyResources(Me.Lbl_Row2_Col1, "Lbl_Row2_Col1")
        Me.Lbl_Row2_Col1.Name = "Lbl_Row2_Col1"
        '
        'Lbl_Row1_Col4
        '
        resources.ApplyResources(Me.Lbl_Row1_Col4, "Lbl_Row1_Col4")
        Me.Lbl_Row1_Col4.Name = "Lbl_Row1_Col4"
        '
        'Lbl_Row1_Col3
        '
        resources.ApplyResources(Me.Lbl_Row1_Col3, "Lbl_Row1_Col3")
        Me.Lbl_Row1_Col3.Name = "Lbl_Row1_Col3"
        '
        'Lbl_Row1_Col2
        '
        resources.ApplyResources(Me.Lbl_Row1_Col2, "Lbl_Row1_Col2")
        Me.Lbl_Row1_Col2.Name = "Lbl_Row1_Col2"
        '
        'Lbl_Row1_Col1
        '
        resources.ApplyResources(Me.Lbl_Row1_Col1, "Lbl_Row1_Col1")
        Me.Lbl_Row1_Col1.Name = "Lbl_Row1_Col1"
        '
        'Lbl_Header_Row1
        '
        resources.ApplyResources(Me.Lbl_Header_Row1, "Lbl_Header_Row1")
        Me.Lbl_Header_Row1.Name = "Lbl_Header_Row1"
        '
        'Lbl_Youkyukikan
        '
        resources.ApplyResources(Me.Lbl_Youkyukikan, "Lbl_Youkyukikan")
        Me.Lbl_Youkyukikan.Name = "Lbl_Youkyukikan"
        '
        'Lbl_Period_Range
        '
        resources.ApplyResources(Me.Lbl_Period_Range, "Lbl_Period_Range")
        Me.Lbl_Period_Range.Name = "Lbl_Period_Range"
        '
        'Lbl_Period_From_HMS
        '
        resources.ApplyResources(Me.Lbl_Period_From_HMS, "Lbl_Period_From_HMS")
        Me.Lbl_Period_From_HMS.Name = "Lbl_Period_From_HMS"
        '
        'Lbl_Line3
        '
        Me.Lbl_Line3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Line3, "Lbl_Line3")
        Me.Lbl_Line3.Name = "Lbl_Line3"
        '
        'Lbl_Line2
        '
        Me.Lbl_Line2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lbl_Line2, "Lbl_Line2")
        Me.Lbl_Line2.Name = "Lbl_Line2"
        '
        'Lbl_Period_To_HMS
        '
        resources.ApplyResources(Me.Lbl_Period_To_HMS, "Lbl_Period_To_HMS")
        Me.Lbl_Period_To_HMS.Name = "Lbl_Period_To_HMS"
        '
        'Lbl_Period_From_YMD
        '
        resources.ApplyResources(Me.Lbl_Period_From_YMD, "Lbl_Period_From_YMD")
        Me.Lbl_Period_From_YMD.Name = "Lbl_Period_From_YMD"
        '
        'Lbl_Period_To_YMD
        '
        resources.ApplyResources(Me.Lbl_Period_To_YMD, "Lbl_Period_To_YMD")
        Me.Lbl_Period_To_YMD.Name = "Lbl_Period_To_YMD"
        '
        'Lbl_Header_Col4
        '
        resources.ApplyResources(Me.Lbl_Header_Col4, "Lbl_Header_Col4")
        Me.Lbl_Header_Col4.Name = "Lbl_Header_Col4"
        '
        'Lbl_Header_Col3
        '
        resources.ApplyResources(Me.Lbl_Header_Col3, "Lbl_Header_Col3")
        Me.Lbl_Header_Col3.Name = "Lbl_Header_Col3"
        '
        'Lbl_Result_Col4
        '
        resources.ApplyResources(Me.Lbl_Result_Col4, "Lbl_Result_Col4")
        Me.Lbl_Result_Col4.Name = "Lbl_Result_Col4"
        '
        'Lbl_Result_Col3
        '
        resources.ApplyResources(Me.Lbl_Result_Col3, "Lbl_Result_Col3")
        Me.Lbl_Result_Col3.Name = "Lbl_Result_Col3"
        '
        'Lbl_Result_Col2
        '
        resources.ApplyResources(Me.Lbl_Result_Col2, "Lbl_Result_Col2")
        Me.Lbl_Result_Col2.Name = "Lbl_Result_Col2"
        '
        'Lbl_Header_Col2
        '
        resources.ApplyResources(Me.Lbl_Header_Col2, "Lbl_Header_Col2")
        Me.Lbl_Header_Col2.Name = "Lbl_Header_Col2"
        '
        'Lbl_Header_Col1
        '
        resources.ApplyResources(Me.Lbl_Header_Col1, "Lbl_Header_Col1")
        Me.Lbl_Header_Col1.Name = "Lbl_Header_Col1"
        '
        'Lbl_Header
        '
        resources.ApplyResources(Me.Lbl_Header, "Lbl_Header")
        Me.Lbl_Header.Name = "Lbl_Header"
        '
        'Lbl_Hantei
        '
        resources.ApplyResources(Me.Lbl_Hantei, "Lbl_Hantei")
        Me.Lbl_Hantei.Name = "Lbl_Hantei"
        '
        'Lbl_ShikenKikan
        '
        resources.ApplyResources(Me.Lbl_ShikenKikan, "Lbl_ShikenKikan")
        Me.Lbl_ShikenKikan.Name = "Lbl_ShikenKikan"
        '
        'Lbl_Row4_Col4_Chk
        '
        resources.ApplyResources(Me.Lbl_Row4_Col4_Chk, "Lbl_Row4_Col4_Chk")
        Me.Lbl_Row4_Col4_Chk.Name = "Lbl_Row4_Col4_Chk"
        '
        'Lbl_Row2_Col4_Chk
        '
        resources.ApplyResources(Me.Lbl_Row2_Col4_Chk, "Lbl_Row2_Col4_Chk")
        Me.Lbl_Row2_Col4_Chk.Name = "Lbl_Row2_Col4_Chk"
        '
        'Lbl_Row3_Col4_Chk
        '
        resources.ApplyResources(Me.Lbl_Row3_Col4_Chk, "Lbl_Row3_Col4_Chk")
        Me.Lbl_Row3_Col4_Chk.Name = "Lbl_Row3_Col4_Chk"
        '
        'Lbl_Row4_Col3_Chk
        '
        resources.ApplyResources(Me.Lbl_Row4_Col3_Chk, "Lbl_Row4_Col3_Chk")
        Me.Lbl_Row4_Col3_Chk.Name = "Lbl_Row4_Col3_Chk"
        '
        'Lbl_Row2_Col3_Chk
        '
        resources.ApplyResources(Me.Lbl_Row2_Col3_Chk, "Lbl_Row2_Col3_Chk")
        Me.Lbl_Row2_Col3_Chk.Name = "Lbl_Row2_Col3_Chk"
        '
        'Lbl_Row3_Col3_Chk
        '
        resources.ApplyResources(Me.Lbl_Row3_Col3_Chk, "Lbl_Row3_Col3_Chk")
        Me.Lbl_Row3_Col3_Chk.Name = "Lbl_Row3_Col3_Chk"
        '
        'Lbl_Row4_Col2_Chk
        '
        resources.ApplyResources(Me.Lbl_Row4_Col2_Chk, "Lbl_Row4_Col2_Chk")
        Me.Lbl_Row4_Col2_Chk.Name = "Lbl_Row4_Col2_Chk"
        '
        'Lbl_Row2_Col2_Chk
        '
        resources.ApplyResources(Me.Lbl_Row2_Col2_Chk, "Lbl_Row2_Col2_Chk")
        Me.Lbl_Row2_Col2_Chk.Name = "Lbl_Row2_Col2_Chk"
        '
        'Lbl_Row3_Col2_Chk
        '
        resources.ApplyResources(Me.Lbl_Row3_Col2_Chk, "Lbl_Row3_Col2_Chk")
        Me.Lbl_Row3_Col2_Chk.Name = "Lbl_Row3_Col2_Chk"
        '
        'Usc_Interval
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_Row3_Col2_Chk)
        Me.Controls.Add(Me.Lbl_Row3_Col3_Chk)
        Me.Controls.Add(Me.Lbl_Row3_Col4_Chk)
        Me.Controls.Add(Me.Lbl_Row2_Col2_Chk)
        Me.Controls.Add(Me.Lbl_Row4_Col2_Chk)
        Me.Controls.Add(Me.Lbl_Row2_Col3_Chk)
        Me.Controls.Add(Me.Lbl_Row4_Col3_Chk)
        Me.Controls.Add(Me.Lbl_Row2_Col4_Chk)
        Me.Controls.Add(Me.Lbl_Row4_Col4_Chk)
        Me.Controls.Add(Me.Lbl_ShikenKikan)
        Me.Controls.Add(Me.Lbl_Line4)
        Me.Controls.Add(Me.Lbl_Header_Row6)
        Me.Controls.Add(Me.Lbl_Header_Row5)
        Me.Controls.Add(Me.Lbl_Header_Row4)
        Me.Controls.Add(Me.Lbl_Header_Row3)
        Me.Controls.Add(Me.Lbl_Header_Row2)
        Me.Controls.Add(Me.Lbl_Row6_Col4)
        Me.Controls.Add(Me.Lbl_Row6_Col3)
        Me.Controls.Add(Me.Lbl_Row6_Col2)
        Me.Controls.Add(Me.Lbl_Row6_Col1)
        Me.Controls.Add(Me.Lbl_Row5_Col4)
        Me.Controls.Add(Me.Lbl_Row5_Col3)
        Me.Controls.Add(Me.Lbl_Row5_Col2)
        Me.Controls.Add(Me.Lbl_Row5_Col1)
        Me.Controls.Add(Me.Lbl_Row4_Col4)
        Me.Controls.Add(Me.Lbl_Row4_Col3)
        Me.Controls.Add(Me.Lbl_Row4_Col2)
        Me.Controls.Add(Me.Lbl_Row4_Col1)
        Me.Controls.Add(Me.Lbl_Row3_Col4)
        Me.Controls.Add(Me.Lbl_Row3_Col3)
        Me.Controls.Add(Me.Lbl_Row3_Col2)
        Me.Controls.Add(Me.Lbl_Row3_Col1)
        Me.Controls.Add(Me.Lbl_Row2_Col4)
        Me.Controls.Add(Me.Lbl_Row2_Col3)
        Me.Controls.Add(Me.Lbl_Row2_Col2)
        Me.Controls.Add(Me.Lbl_Row2_Col1)
        Me.Controls.Add(Me.Lbl_Row1_Col4)
        Me.Controls.Add(Me.Lbl_Row1_Col3)
        Me.Controls.Add(Me.Lbl_Row1_Col2)
        Me.Controls.Add(Me.Lbl_Row1_Col1)
        Me.Controls.Add(Me.Lbl_Header_Row1)
        Me.Controls.Add(Me.Lbl_Youkyukikan)
        Me.Controls.Add(Me.Lbl_Period_Range)
        Me.Controls.Add(Me.Lbl_Period_From_HMS)
        Me.Controls.Add(Me.Lbl_Line3)
        Me.Controls.Add(Me.Lbl_Line2)
        Me.Controls.Add(Me.Lbl_Period_To_HMS)
        Me.Controls.Add(Me.Lbl_Period_From_YMD)
        Me.Controls.Add(Me.Lbl_Period_To_YMD)
        Me.Controls.Add(Me.Lbl_Header_Col4)
        Me.Controls.Add(Me.Lbl_Header_Col3)
        Me.Controls.Add(Me.Lbl_Result_Col4)
        Me.Controls.Add(Me.Lbl_Result_Col3)
        Me.Controls.Add(Me.Lbl_Result_Col2)
        Me.Controls.Add(Me.Lbl_Header_Col2)
        Me.Controls.Add(Me.Lbl_Header_Col1)
        Me.Controls.Add(Me.Lbl_Header)
        Me.Controls.Add(Me.Lbl_Hantei)
        Me.Name = "Usc_Interval"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_Line4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Row6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Row5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Row4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Row3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Row2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row6_Col4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row6_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row6_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row6_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row5_Col4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row5_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row5_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row5_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row4_Col4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row4_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row4_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row4_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row3_Col4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row3_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row3_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row3_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row2_Col4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row2_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row2_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row2_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row1_Col4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row1_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row1_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row1_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Row1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Youkyukikan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Period_Range As System.Windows.Forms.Label
    Friend WithEvents Lbl_Period_From_HMS As System.Windows.Forms.Label
    Friend WithEvents Lbl_Line3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Line2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Period_To_HMS As System.Windows.Forms.Label
    Friend WithEvents Lbl_Period_From_YMD As System.Windows.Forms.Label
    Friend WithEvents Lbl_Period_To_YMD As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Col4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Result_Col4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Result_Col3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Result_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Col2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header_Col1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Header As System.Windows.Forms.Label
    Friend WithEvents Lbl_Hantei As System.Windows.Forms.Label
    Friend WithEvents Lbl_ShikenKikan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row4_Col4_Chk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row2_Col4_Chk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row3_Col4_Chk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row4_Col3_Chk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row2_Col3_Chk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row3_Col3_Chk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row4_Col2_Chk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row2_Col2_Chk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Row3_Col2_Chk As System.Windows.Forms.Label

End Class
