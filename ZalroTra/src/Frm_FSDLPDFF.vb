' Exports the caller's print document to a PDF file. The document is printed once through a
' preview controller to capture each page as an image, and then the original print controller is
' put back. Each image fills one PDF page, with the source paper kind and orientation. The user
' picks a file and an image quality, then the PDF is saved, optionally opened, and the form
' closes.
Imports CyteVik.Mod_MCALKEWC
Public Class Frm_FSDLPDFF
    ''' <summary>
    ''' Must be assigned before the export button is clicked.
    ''' </summary>
    Public Doc_PrintData As System.Drawing.Printing.PrintDocument      'Form caller에서 인수 받아옴
    Private Sub Btn_PdfOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_PdfOut.Click
        ' Kept so the caller's controller can be restored after the preview pass.
        Dim PS As System.Drawing.Printing.PrintController = Doc_PrintData.PrintController
        Dim PC As New System.Drawing.Printing.PreviewPrintController()
        ' 출력 전 초기 출력방식의 원래 속성에서 미리보기 속성으로 교체
        Doc_PrintData.PrintController = PC
        Doc_PrintData.Print()      ' 미리보기 페이지 생성
        ' 미리보기 후 원래의 인쇄방식으로 변경
        Doc_PrintData.PrintController = PS
        ' 문서 지우기 + 지정된 용지 종류
        Pdf_Doc.Clear()
        Pdf_Doc.PaperKind = Doc_PrintData.DefaultPageSettings.PaperSize.Kind
        ' 지정된 용지 방향으로 고정
        Pdf_Doc.Landscape = Doc_PrintData.DefaultPageSettings.Landscape
        ' 미리보기에서 페이지 정보 획득후 이미지와 같은 형식으로 생성하여 PDF문서에 삽입
        Dim P_memData As System.Drawing.Printing.PreviewPageInfo() = PC.GetPreviewPageInfo()
        Dim mElem As Integer
        For mElem = 0 To P_memData.Length - 1
            ' The first image goes on the current page, so only later images add a page; three
            ' preview pages give two NewPage calls.
            If mElem > 0 Then Pdf_Doc.NewPage()
            Pdf_Doc.DrawImage(P_memData(mElem).Image, Pdf_Doc.PageRectangle)
        Next
        Dim FiRepName, FiXeBuf As String
        ' The default name includes the current date and time, so a repeated export suggests a
        ' different name.
        FiRepName = ValidFileName(My.Resources.ConstMeterName & "_" & Now.ToShortDateString & "_" & Now.ToLongTimeString(), "_")
        With Sfd_PdfFile
            .FileName = FiRepName & ".pdf"
            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            .RestoreDirectory = True
            .OverwritePrompt = True
            .CheckPathExists = True
            .Filter = My.Resources.PdfExtList
        End With
        ' On cancel nothing is saved and the form stays open.
        If Sfd_PdfFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            FiXeBuf = Sfd_PdfFile.FileName
            If Rdb_HighQuality.Checked = True Then
                Pdf_Doc.ImageQuality = C1.C1Pdf.ImageQualityEnum.High
            ElseIf Rdb_NormalQuality.Checked = True Then
                Pdf_Doc.ImageQuality = C1.C1Pdf.ImageQualityEnum.Medium
            ElseIf Rdb_LowQuality.Checked = True Then
                Pdf_Doc.ImageQuality = C1.C1Pdf.ImageQualityEnum.Low
            End If
            Pdf_Doc.Save(FiXeBuf)
            If Chk_PdfOpen.Checked = True Then
                System.Diagnostics.Process.Start(FiXeBuf)
            End If
            Me.Close()
        End If
    End Sub
    Private Sub Btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cancel.Click
        Me.Close()
    End Sub
    Private Sub Frm_FSDLPDFF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Medium is the default, so one quality option is always checked at save time.
        Rdb_NormalQuality.Checked = True
    End Sub
End Class
