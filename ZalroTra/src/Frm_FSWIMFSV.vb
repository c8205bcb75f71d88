' Shows a caller-supplied image in a picture box, with a caller-set window caption. Set
' DisplayImage before the form loads, because the image is copied into the picture box only on
' Load.
Imports System.Windows.Forms

Public Class Frm_FSWIMFSV
#Region " Properties "
    Protected _DisplayTitle As String
    Protected _DisplayImage As Object

    Public Property DisplayTitle() As String
        Get
            Return _DisplayTitle
        End Get
        Set(ByVal value As String)
            _DisplayTitle = value
            Me.Text = _DisplayTitle
        End Set
    End Property
    Public Property DisplayImage() As Object
        Get
            Return _DisplayImage
        End Get
        Set(ByVal value As Object)
            _DisplayImage = value
        End Set
    End Property
#End Region

    Private Sub Frm_FSWIMFSV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Nothing leaves the box empty, and any object that is not an Image makes CType throw.
        Pct_FullSizeView.Image = CType(_DisplayImage, System.Drawing.Image)
    End Sub

    Private Sub Btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub
End Class
