''' <summary>
''' Asked when a sync or monitor window closes. Yes keeps the meters measuring, No stops them
''' (the MDI frame then calls Frm_FSDMMAIN.RunSyncStop), and Cancel keeps the window open. The
''' buttons carry these results, so the dialog needs no code of its own.
''' </summary>
Public Class Frm_FSDLCSYN

End Class
