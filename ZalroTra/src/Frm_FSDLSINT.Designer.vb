Imports CyteVik.Mod_MCALKEWC
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_FSDLSINT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_FSDLSINT))
        Me.Btn_Ok = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Cmb_MachineInterval = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Cmb_DemandWarningCycle = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Cmb_DemandMeasureCycle = New System.Windows.Forms.ComboBox()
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
        'Cmb_MachineInterval
        '
        Me.Cmb_MachineInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_MachineInterval.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_MachineInterval, "Cmb_MachineInterval")
        Me.Cmb_MachineInterval.Name = "Cmb_MachineInterval"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Cmb_DemandWarningCycle
        '
        Me.Cmb_DemandWarningCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_DemandWarningCycle.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_DemandWarningCycle, "Cmb_DemandWarningCycle")
        Me.Cmb_DemandWarningCycle.Name = "Cmb_DemandWarningCycle"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Cmb_DemandMeasureCycle
        '
        Me.Cmb_DemandMeasureCycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_DemandMeasureCycle.FormattingEnabled = True
        resources.ApplyResources(Me.Cmb_DemandMeasureCycle, "Cmb_DemandMeasureCycle")
        Me.Cmb_DemandMeasureCycle.Name = "Cmb_DemandMeasureCycle"
        '
        'Frm_FSDLSINT
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Cancel
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Cmb_DemandWarningCycle)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Cmb_DemandMeasureCycle)
        Me.Controls.Add(Me.Cmb_MachineInterval)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Btn_Ok)
        Me.Controls.Add(Me.Btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_FSDLSINT"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_Ok As System.Windows.Forms.Button
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Cmb_MachineInterval As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Cmb_DemandWarningCycle As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Cmb_DemandMeasureCycle As System.Windows.Forms.ComboBox
End Class
