' Reruns the same font-size adjustment on the data-value label, with identical arguments, whenever
' that label resizes or its text changes.
Imports CyteVik.Mod_MCALKEWC

Public Class Usc_FCSGDATA

    Private Sub Lbl_DataValue_Resize(sender As Object, e As EventArgs) Handles Lbl_DataValue.Resize
        AdjustLabelFontSize(Lbl_DataValue, 12, 6)
    End Sub

    Private Sub Lbl_DataValue_TextChanged(sender As Object, e As EventArgs) Handles Lbl_DataValue.TextChanged
        AdjustLabelFontSize(Lbl_DataValue, 12, 6)
    End Sub

End Class
