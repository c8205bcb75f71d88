<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_FSEVPRCONF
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
        Me.Grp_DataHoji = New System.Windows.Forms.GroupBox
        Me.Txt_DataHoji_Sta = New System.Windows.Forms.TextBox
        Me.Txt_DataHoji_End = New System.Windows.Forms.TextBox
        Me.Lbl_DataHoji_Sta = New System.Windows.Forms.Label
        Me.Lbl_DataHoji_End = New System.Windows.Forms.Label
        Me.Grp_PrtOut = New System.Windows.Forms.GroupBox
        Me.Dtp_PrtOutDate_Sta = New System.Windows.Forms.DateTimePicker
        Me.Dtp_PrtOutTime_Sta = New System.Windows.Forms.DateTimePicker
        Me.Dtp_PrtOutDate_End = New System.Windows.Forms.DateTimePicker
        Me.Dtp_PrtOutTime_End = New System.Windows.Forms.DateTimePicker
        Me.Lbl_PrtOut_Sta = New System.Windows.Forms.Label
        Me.Lbl_PrtOut_End = New System.Windows.Forms.Label
        Me.Btn_PrtLst = New System.Windows.Forms.Button
        Me.Btn_Close = New System.Windows.Forms.Button
        Me.PrDoc_List = New System.Drawing.Printing.PrintDocument
        Me.PpDia_ReportList = New System.Windows.Forms.PrintPreviewDialog
        Me.PrDia_ReportList = New System.Windows.Forms.PrintDialog
        Me.Grp_DataHoji.SuspendLayout()
        Me.Grp_PrtOut.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grp_DataHoji
        '
        Me.Grp_DataHoji.Controls.Add(Me.Lbl_DataHoji_Sta)
        Me.Grp_DataHoji.Controls.Add(Me.Txt_DataHoji_Sta)
        Me.Grp_DataHoji.Controls.Add(Me.Lbl_DataHoji_End)
        Me.Grp_DataHoji.Controls.Add(Me.Txt_DataHoji_End)
        Me.Grp_DataHoji.Location = New System.Drawing.Point(12, 12)
        Me.Grp_DataHoji.Name = "Grp_DataHoji"
        Me.Grp_DataHoji.Size = New System.Drawing.Size(400, 80)
        Me.Grp_DataHoji.TabIndex = 0
        Me.Grp_DataHoji.TabStop = False
        Me.Grp_DataHoji.Text = My.Resources.TitleAllTerm
        '
        'Lbl_DataHoji_Sta
        '
        Me.Lbl_DataHoji_Sta.Location = New System.Drawing.Point(10, 22)
        Me.Lbl_DataHoji_Sta.Name = "Lbl_DataHoji_Sta"
        Me.Lbl_DataHoji_Sta.Size = New System.Drawing.Size(120, 20)
        Me.Lbl_DataHoji_Sta.TabIndex = 0
        Me.Lbl_DataHoji_Sta.Text = My.Resources.TitleStartDate
        '
        'Txt_DataHoji_Sta
        '
        Me.Txt_DataHoji_Sta.Location = New System.Drawing.Point(140, 20)
        Me.Txt_DataHoji_Sta.Name = "Txt_DataHoji_Sta"
        Me.Txt_DataHoji_Sta.ReadOnly = True
        Me.Txt_DataHoji_Sta.Size = New System.Drawing.Size(240, 20)
        Me.Txt_DataHoji_Sta.TabIndex = 1
        '
        'Lbl_DataHoji_End
        '
        Me.Lbl_DataHoji_End.Location = New System.Drawing.Point(10, 50)
        Me.Lbl_DataHoji_End.Name = "Lbl_DataHoji_End"
        Me.Lbl_DataHoji_End.Size = New System.Drawing.Size(120, 20)
        Me.Lbl_DataHoji_End.TabIndex = 2
        Me.Lbl_DataHoji_End.Text = My.Resources.TitleEndDate
        '
        'Txt_DataHoji_End
        '
        Me.Txt_DataHoji_End.Location = New System.Drawing.Point(140, 48)
        Me.Txt_DataHoji_End.Name = "Txt_DataHoji_End"
        Me.Txt_DataHoji_End.ReadOnly = True
        Me.Txt_DataHoji_End.Size = New System.Drawing.Size(240, 20)
        Me.Txt_DataHoji_End.TabIndex = 3
        '
        'Grp_PrtOut
        '
        Me.Grp_PrtOut.Controls.Add(Me.Lbl_PrtOut_Sta)
        Me.Grp_PrtOut.Controls.Add(Me.Dtp_PrtOutDate_Sta)
        Me.Grp_PrtOut.Controls.Add(Me.Dtp_PrtOutTime_Sta)
        Me.Grp_PrtOut.Controls.Add(Me.Lbl_PrtOut_End)
        Me.Grp_PrtOut.Controls.Add(Me.Dtp_PrtOutDate_End)
        Me.Grp_PrtOut.Controls.Add(Me.Dtp_PrtOutTime_End)
        Me.Grp_PrtOut.Location = New System.Drawing.Point(12, 100)
        Me.Grp_PrtOut.Name = "Grp_PrtOut"
        Me.Grp_PrtOut.Size = New System.Drawing.Size(400, 80)
        Me.Grp_PrtOut.TabIndex = 1
        Me.Grp_PrtOut.TabStop = False
        Me.Grp_PrtOut.Text = My.Resources.TitleAnalysisTerm
        '
        'Lbl_PrtOut_Sta
        '
        Me.Lbl_PrtOut_Sta.Location = New System.Drawing.Point(10, 22)
        Me.Lbl_PrtOut_Sta.Name = "Lbl_PrtOut_Sta"
        Me.Lbl_PrtOut_Sta.Size = New System.Drawing.Size(120, 20)
        Me.Lbl_PrtOut_Sta.TabIndex = 0
        Me.Lbl_PrtOut_Sta.Text = My.Resources.TitleStartDate
        '
        'Dtp_PrtOutDate_Sta
        '
        Me.Dtp_PrtOutDate_Sta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Dtp_PrtOutDate_Sta.Location = New System.Drawing.Point(140, 20)
        Me.Dtp_PrtOutDate_Sta.Name = "Dtp_PrtOutDate_Sta"
        Me.Dtp_PrtOutDate_Sta.Size = New System.Drawing.Size(120, 20)
        Me.Dtp_PrtOutDate_Sta.TabIndex = 1
        '
        'Dtp_PrtOutTime_Sta
        '
        Me.Dtp_PrtOutTime_Sta.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.Dtp_PrtOutTime_Sta.Location = New System.Drawing.Point(270, 20)
        Me.Dtp_PrtOutTime_Sta.Name = "Dtp_PrtOutTime_Sta"
        Me.Dtp_PrtOutTime_Sta.ShowUpDown = True
        Me.Dtp_PrtOutTime_Sta.Size = New System.Drawing.Size(110, 20)
        Me.Dtp_PrtOutTime_Sta.TabIndex = 2
        '
        'Lbl_PrtOut_End
        '
        Me.Lbl_PrtOut_End.Location = New System.Drawing.Point(10, 50)
        Me.Lbl_PrtOut_End.Name = "Lbl_PrtOut_End"
        Me.Lbl_PrtOut_End.Size = New System.Drawing.Size(120, 20)
        Me.Lbl_PrtOut_End.TabIndex = 3
        Me.Lbl_PrtOut_End.Text = My.Resources.TitleEndDate
        '
        'Dtp_PrtOutDate_End
        '
        Me.Dtp_PrtOutDate_End.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.Dtp_PrtOutDate_End.Location = New System.Drawing.Point(140, 48)
        Me.Dtp_PrtOutDate_End.Name = "Dtp_PrtOutDate_End"
        Me.Dtp_PrtOutDate_End.Size = New System.Drawing.Size(120, 20)
        Me.Dtp_PrtOutDate_End.TabIndex = 4
        '
        'Dtp_PrtOutTime_End
        '
        Me.Dtp_PrtOutTime_End.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.Dtp_PrtOutTime_End.Location = New System.Drawing.Point(270, 48)
        Me.Dtp_PrtOutTime_End.Name = "Dtp_PrtOutTime_End"
        Me.Dtp_PrtOutTime_End.ShowUpDown = True
        Me.Dtp_PrtOutTime_End.Size = New System.Drawing.Size(110, 20)
        Me.Dtp_PrtOutTime_End.TabIndex = 5
        '
        'Btn_PrtLst
        '
        Me.Btn_PrtLst.Location = New System.Drawing.Point(212, 190)
        Me.Btn_PrtLst.Name = "Btn_PrtLst"
        Me.Btn_PrtLst.Size = New System.Drawing.Size(95, 25)
        Me.Btn_PrtLst.TabIndex = 2
        Me.Btn_PrtLst.Text = My.Resources.Print
        Me.Btn_PrtLst.UseVisualStyleBackColor = True
        '
        'Btn_Close
        '
        Me.Btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Close.Location = New System.Drawing.Point(317, 190)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(95, 25)
        Me.Btn_Close.TabIndex = 3
        Me.Btn_Close.Text = "Close"
        Me.Btn_Close.UseVisualStyleBackColor = True
        '
        'PrDoc_List
        '
        '
        'PpDia_ReportList
        '
        Me.PpDia_ReportList.ClientSize = New System.Drawing.Size(400, 300)
        Me.PpDia_ReportList.Enabled = True
        Me.PpDia_ReportList.Name = "PpDia_ReportList"
        Me.PpDia_ReportList.Visible = False
        '
        'PrDia_ReportList
        '
        Me.PrDia_ReportList.UseEXDialog = True
        '
        'Frm_FSEVPRCONF
        '
        Me.AcceptButton = Me.Btn_PrtLst
        Me.CancelButton = Me.Btn_Close
        Me.ClientSize = New System.Drawing.Size(424, 227)
        Me.Controls.Add(Me.Grp_DataHoji)
        Me.Controls.Add(Me.Grp_PrtOut)
        Me.Controls.Add(Me.Btn_PrtLst)
        Me.Controls.Add(Me.Btn_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSEVPRCONF"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Grp_DataHoji.ResumeLayout(False)
        Me.Grp_DataHoji.PerformLayout()
        Me.Grp_PrtOut.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grp_DataHoji As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_DataHoji_Sta As System.Windows.Forms.TextBox
    Friend WithEvents Txt_DataHoji_End As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_DataHoji_Sta As System.Windows.Forms.Label
    Friend WithEvents Lbl_DataHoji_End As System.Windows.Forms.Label
    Friend WithEvents Grp_PrtOut As System.Windows.Forms.GroupBox
    Friend WithEvents Dtp_PrtOutDate_Sta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_PrtOutTime_Sta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_PrtOutDate_End As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_PrtOutTime_End As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_PrtOut_Sta As System.Windows.Forms.Label
    Friend WithEvents Lbl_PrtOut_End As System.Windows.Forms.Label
    Friend WithEvents Btn_PrtLst As System.Windows.Forms.Button
    Friend WithEvents Btn_Close As System.Windows.Forms.Button
    Friend WithEvents PrDoc_List As System.Drawing.Printing.PrintDocument
    Friend WithEvents PpDia_ReportList As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrDia_ReportList As System.Windows.Forms.PrintDialog
End Class
