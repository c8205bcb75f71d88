' Stand-in for ComponentOne C1PdfDocument (C1.C1Pdf): collects pages of images and writes them as a
' real PDF through PDFsharp (NuGet PDFsharp 6.2.4), one page per NewPage, sized from the paper kind
' and orientation. Only the members ZalroTra uses.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace C1.C1Pdf

    Public Enum ImageQualityEnum
        Low
        Medium
        [Default]
        High
    End Enum

    Public Class C1PdfDocument
        Inherits Component

        Private ReadOnly Pages As New List(Of List(Of Tuple(Of Byte(), RectangleF)))
        Private ReadOnly PageSizes As New List(Of SizeF)

        Public Property RotateAngle As Single
        Public Property UseFileCaching As Boolean
        Public Property ImageQuality As ImageQualityEnum = ImageQualityEnum.Default
        Public Property PaperKind As PaperKind = PaperKind.A4
        Public Property Landscape As Boolean

        Public Sub New()
            Clear()
        End Sub

        ''' <summary>Paper size in points (1/72 inch), turned for landscape.</summary>
        Private Function PaperPoints() As SizeF
            Dim hundredths As Size
            Select Case PaperKind
                Case PaperKind.Letter : hundredths = New Size(850, 1100)
                Case PaperKind.Legal : hundredths = New Size(850, 1400)
                Case PaperKind.A3 : hundredths = New Size(1169, 1654)
                Case PaperKind.A5 : hundredths = New Size(583, 827)
                Case PaperKind.B5 : hundredths = New Size(717, 1012)
                Case Else : hundredths = New Size(827, 1169)
            End Select
            Dim size As New SizeF(hundredths.Width * 0.72F, hundredths.Height * 0.72F)
            Return If(Landscape, New SizeF(size.Height, size.Width), size)
        End Function

        ''' <summary>Removes every page and starts a new empty one.</summary>
        Public Sub Clear()
            Pages.Clear()
            PageSizes.Clear()
            NewPage()
        End Sub

        Public Sub NewPage()
            Pages.Add(New List(Of Tuple(Of Byte(), RectangleF)))
            PageSizes.Add(PaperPoints())
        End Sub

        ''' <summary>The whole current page, in points.</summary>
        Public ReadOnly Property PageRectangle As RectangleF
            Get
                PageSizes(PageSizes.Count - 1) = PaperPoints()
                Return New RectangleF(PointF.Empty, PageSizes.Last)
            End Get
        End Property

        ''' <summary>Draws the image stretched into the rectangle of the current page.</summary>
        Public Sub DrawImage(img As Image, rc As RectangleF)
            Using stream As New MemoryStream
                Using copy As New Bitmap(img.Width, img.Height)
                    Using g = Graphics.FromImage(copy)
                        g.Clear(Color.White)
                        g.DrawImage(img, 0, 0, img.Width, img.Height)
                    End Using
                    copy.Save(stream, Imaging.ImageFormat.Png)
                End Using
                Pages.Last.Add(Tuple.Create(stream.ToArray, rc))
            End Using
        End Sub

        Public Sub Save(fileName As String)
            Using document As New PdfDocument
                ' PDFsharp 6.2.4 for .NET Framework ends each Flate stream it writes without the zlib Adler-32: page
                ' contents are left uncompressed, and the images' streams get theirs before the file is written.
                document.Options.CompressContentStreams = False
                For i = 0 To Pages.Count - 1
                    Dim page = document.AddPage()
                    page.Width = XUnit.FromPoint(PageSizes(i).Width)
                    page.Height = XUnit.FromPoint(PageSizes(i).Height)
                    Using gfx = XGraphics.FromPdfPage(page)
                        For Each item In Pages(i)
                            Using stream As New MemoryStream(item.Item1)
                                Using image = XImage.FromStream(stream)
                                    gfx.DrawImage(image, item.Item2.X, item.Item2.Y, item.Item2.Width, item.Item2.Height)
                                End Using
                            End Using
                        Next
                    End Using
                Next
                For Each item In document.Internals.GetAllObjects.OfType(Of PdfDictionary).Where(Function(o) o.Elements.GetName("/Filter") = "/FlateDecode")
                    item.Stream.Value = item.Stream.Value.Concat(BitConverter.GetBytes(PdfSharp.Internal.Png.BigGustave.Adler32Checksum.Calculate(item.Stream.UnfilteredValue)).Reverse).ToArray
                Next
                document.Save(fileName)
            End Using
        End Sub
    End Class

End Namespace
