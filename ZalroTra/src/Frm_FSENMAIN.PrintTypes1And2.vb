' Paints an interval report onto one printed page, using the text and colours held in a
' Usc_Interval control. Fnc_Print_Type1 lays out a table with two value columns and
' Fnc_Print_type2 one with four; otherwise both follow the same steps: title and bold rule, the
' period and test-length labels, the judgement block, six table rows, a result row, then a trend
' image and a distribution image, each under its own heading. Each call moves the caller's ByRef
' vertical cursor Sng_Top_Page down by fixed steps plus the two PictureBox heights, so the caller
' learns where the report ended. Both need e from a PrintPage handler and an image in both
' PictureBoxes.
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports System.Math
Imports System.IO.Ports
Imports System.Drawing.Printing

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

#Region "Printing"
    ''' <summary>
    ''' Draws the two-column report starting at the current cursor. Vertical positions come from
    ''' Sng_Top_Page plus fixed increments, but the table columns use absolute page x values (330,
    ''' 465, 490 and so on) that ignore Sng_Margin_Left. Changing the margins therefore moves the
    ''' title, rules and row labels but not the values. On return Sng_Top_Page sits at the bottom of
    ''' the pie image.
    ''' </summary>
    Private Sub Fnc_Print_Type1(ByVal Sng_Margin_Left As Single, ByVal Sng_Margin_Top As Single, ByVal Sng_Margin_Right As Single, ByVal Sng_Margin_Bottom As Single, ByRef Sng_Top_Page As Single, ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                ByVal Font_Title As Font, ByVal Font_Bold As Font, ByVal Font_Normal As Font, ByVal Str_Title As String, ByVal Str_TrendTitle As String, ByVal Str_Bunpu As String, ByVal Usc_Name As Usc_Interval, ByVal Pic_TrendImg As PictureBox, ByVal Pic_PrintImg As PictureBox)
        Dim Sng_Lng_Area_Width As Single
        Dim Sng_Lng_Area_Height As Single
        Dim drawFormat As New StringFormat
        ' Both pens are created per call: the 4-unit pen draws only the rule under the title, and
        ' the 2-unit pen draws every other rule.
        Dim Pen_Bold As New Pen(Brushes.Black, 4)
        Dim Pen_Line As New Pen(Brushes.Black, 2)
        ' ----- Ý’è
        Sng_Lng_Area_Width = Sng_Margin_Right - Sng_Margin_Left
        Sng_Lng_Area_Height = Sng_Margin_Bottom - Sng_Margin_Top
        ' With Far alignment, the x passed together with drawFormat is the right edge of the text,
        ' so every value column is right-aligned on that x; strings drawn without drawFormat start
        ' at their x.
        drawFormat.Alignment = StringAlignment.Far
        ' Cursor trace from a start of 100: title at 118, bold rule at 143, period line at 145,
        ' test length at 164, judgement at 178, rule at 199, required period at 201, header at
        ' 236, rule at 256, rows at 258 to 358 in steps of 20, rule at 378, result at 380, trend
        ' heading at 408, rule at 428, trend image at 435.
        Sng_Top_Page = Sng_Top_Page + 18
        ' display title  
        e.Graphics.DrawString(Str_Title, Font_Title, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 25
        e.Graphics.DrawLine(Pen_Bold, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2
        'display period yyyy/mm/dd  hh:mm:ss   ?  yyyy/mm/dd  hh:mm:ss
        e.Graphics.DrawString(Usc_Name.Lbl_Period_From_YMD.Text, Font_Normal, Brushes.Black, 390, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_From_HMS.Text, Font_Normal, Brushes.Black, 490, Sng_Top_Page, drawFormat)
        ' Drawn without drawFormat, so this label starts at x 510 and runs rightward instead of
        ' ending there.
        e.Graphics.DrawString(Usc_Name.Lbl_Period_Range.Text, Font_Normal, Brushes.Black, 510, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_To_YMD.Text, Font_Normal, Brushes.Black, 660, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_To_HMS.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 19
        'display ŽŽŒ±ŠúŠÔ x h
        e.Graphics.DrawString(Usc_Name.Lbl_ShikenKikan.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 14
        ' display "”»’è "
        e.Graphics.DrawString(Usc_Name.Lbl_Hantei.Text, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 21
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2
        '?‹}ŠÔ ?‘S‹}ŽžŠÔ > 25.0 h
        e.Graphics.DrawString(Usc_Name.Lbl_Youkyukikan.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        ' The larger 35-unit gap separates the judgement block from the table header.
        Sng_Top_Page = Sng_Top_Page + 35
        ' display item 
        e.Graphics.DrawString(Usc_Name.Lbl_Header.Text, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        ' Column headings share the right edges (330, 465) of the value strings below them,
        ' keeping headings and values aligned on the right.
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col1.Text, Font_Bold, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col2.Text, Font_Bold, Brushes.Black, 465, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2
        '?Œ»Ý‚Ü‚Å‚ÌŒp‘±ŽžŠÔ (h)          >      25.0          h									/ 25.0
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row1.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col2.Text, Font_Normal, Brushes.Black, 465, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 20
        '?Œ»Ý‚Ü‚Å‚ÌŒJ‚è•Ô‚µ‰ñ? ?”			>      0          ‰ñ? / 0
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row2.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        ' Rows 2 to 4 take each brush colour from the label's ForeColor, so colouring set on
        ' screen also appears on paper. A fresh SolidBrush is made per string and disposed right
        ' after use, whereas Brushes.Black is a shared stock brush and is never disposed.
        Dim myWriteBrush As Brush : myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row2_Col2.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col2.Text, Font_Normal, myWriteBrush, 465, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row2_Col2_Chk.ForeColor)
        ' The check label is right-aligned at 490, 25 units past the value's right edge at 465, so
        ' it sits just after the value.
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col2_Chk.Text, Font_Normal, myWriteBrush, 490, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        Sng_Top_Page = Sng_Top_Page + 20
        '?ŽŸ‚ÌŒ»’nŒ nŒÀŽŽ—Ì—˜‚Ü‚Å‚Ì‚ÌŽcŠÔ (h)             	>     25.0        h			                NG /25
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row3.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row3_Col2.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col2.Text, Font_Normal, myWriteBrush, 465, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row3_Col2_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col2_Chk.Text, Font_Normal, myWriteBrush, 490, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        Sng_Top_Page = Sng_Top_Page + 20
        '[–±—L—œƒxƒNƒgƒ‹]                   X: 0.0        Y: 0.0	Z: 0.0 mg				NG
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row4.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row4_Col2.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col2.Text, Font_Normal, myWriteBrush, 465, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row4_Col2_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col2_Chk.Text, Font_Normal, myWriteBrush, 490, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        Sng_Top_Page = Sng_Top_Page + 20
        ' ?V‚¢•„“à‚Ö‚Ì•W€”O“úŽžŠÔ           :  x.xx
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row5.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        ' Rows 5 and 6 print their values in black and have no check column.
        e.Graphics.DrawString(Usc_Name.Lbl_Row5_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row5_Col2.Text, Font_Normal, Brushes.Black, 465, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 20
        ' ?‚Â’Ž‚²‚Æ‚Ìæ‘±‚«—˜—pŒÀŠE‚Ü‚Å‚ÌŽcŠÔ   :  9.0        h
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row6.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row6_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row6_Col2.Text, Font_Normal, Brushes.Black, 465, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 20
        ' Closing rule under the table; the result line below sits 2 units under it.
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2
        ' result
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Result_Col2.ForeColor)
        ' Only one result is printed, in bold and in the label's own colour, right-aligned at 490
        ' under the check marks.
        e.Graphics.DrawString(Usc_Name.Lbl_Result_Col2.Text, Font_Bold, myWriteBrush, 490, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        ' The 28-unit gap before the trend heading leaves room for the bold result line.
        Sng_Top_Page = Sng_Top_Page + 28
        e.Graphics.DrawString(Str_TrendTitle, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 7
        ' °°°°°°°°°°°°° Trend Data °°°°°°°°°°°°°
        ' DrawImage throws when the PictureBox has no image, so both images must be set before
        ' printing.
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        ' DrawImage with only a position draws the image at its physical size from its resolution,
        ' so the interpolation mode set above governs any resampling this needs.
        e.Graphics.DrawImage(Pic_TrendImg.Image, Sng_Margin_Left, Sng_Top_Page)
        ' The cursor advances by the PictureBox control's height, not the bitmap's, plus 10. The
        ' distribution heading therefore lands right below the trend image only while those two
        ' heights match.
        Sng_Top_Page = Sng_Top_Page + Pic_TrendImg.Height + 10
        e.Graphics.DrawString(Str_Bunpu, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 7
        ' °°°°°°°°°°°°°° Pie °°°°°°°°°°°°°°
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        ' The pie image is drawn 7 units below its heading rule, the same offset as the trend
        ' image.
        e.Graphics.DrawImage(Pic_PrintImg.Image, Sng_Margin_Left, Sng_Top_Page)
        ' No gap is added after the pie image, so the caller's cursor ends at the image's bottom
        ' as given by the PictureBox height; anything drawn next needs its own spacing.
        Sng_Top_Page = Sng_Top_Page + Pic_PrintImg.Height
        ' The pens and the StringFormat belong to this call and are released here; the fonts,
        ' control and PictureBoxes belong to the caller and are left alone.
        Pen_Bold.Dispose()
        Pen_Line.Dispose()
        drawFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Four-column form of the same report, with the same vertical layout and cursor increments as
    ''' Fnc_Print_Type1. From the same start and with the same PictureBoxes, both leave Sng_Top_Page
    ''' at the same place. The table gains columns right-aligned at 600 and 735, each with a check
    ''' mark 25 units to its right (625, 760).
    ''' </summary>
    Private Sub Fnc_Print_type2(ByVal Sng_Margin_Left As Single, ByVal Sng_Margin_Top As Single, ByVal Sng_Margin_Right As Single, ByVal Sng_Margin_Bottom As Single, ByRef Sng_Top_Page As Single, ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                  ByVal Font_Title As Font, ByVal Font_Bold As Font, ByVal Font_Normal As Font, ByVal Str_Title As String, ByVal Str_TrendTitle As String, ByVal Str_Bunpu As String, ByVal Usc_Name As Usc_Interval, ByVal Pic_TrendImg As PictureBox, ByVal Pic_PrintImg As PictureBox)
        Dim Sng_Lng_Area_Width As Single
        Dim Sng_Lng_Area_Height As Single
        Dim drawFormat As New StringFormat
        Dim Pen_Bold As New Pen(Brushes.Black, 4)
        Dim Pen_Line As New Pen(Brushes.Black, 2)
        ' ----- Ý’è
        Sng_Lng_Area_Width = Sng_Margin_Right - Sng_Margin_Left
        Sng_Lng_Area_Height = Sng_Margin_Bottom - Sng_Margin_Top
        drawFormat.Alignment = StringAlignment.Far
        Sng_Top_Page = Sng_Top_Page + 18
        ' display title  
        e.Graphics.DrawString(Str_Title, Font_Title, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 25
        e.Graphics.DrawLine(Pen_Bold, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2

        'display period yyyy/mm/dd  hh:mm:ss   ?  yyyy/mm/dd  hh:mm:ss
        e.Graphics.DrawString(Usc_Name.Lbl_Period_From_YMD.Text, Font_Normal, Brushes.Black, 390, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_From_HMS.Text, Font_Normal, Brushes.Black, 490, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_Range.Text, Font_Normal, Brushes.Black, 510, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_To_YMD.Text, Font_Normal, Brushes.Black, 660, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Period_To_HMS.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, drawFormat)

        Sng_Top_Page = Sng_Top_Page + 19
        'display ŽŽŒ±ŠúŠÔ x h
        e.Graphics.DrawString(Usc_Name.Lbl_ShikenKikan.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 14
        ' display "”»’è "
        e.Graphics.DrawString(Usc_Name.Lbl_Hantei.Text, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 21
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2
        e.Graphics.DrawString(Usc_Name.Lbl_Youkyukikan.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 35
        ' display item 
        e.Graphics.DrawString(Usc_Name.Lbl_Header.Text, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col1.Text, Font_Bold, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col2.Text, Font_Bold, Brushes.Black, 465, Sng_Top_Page, drawFormat)
        ' The extra headings at 600 and 735 continue the 135-unit spacing of the value columns:
        ' 330, 465, 600, 735.
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col3.Text, Font_Bold, Brushes.Black, 600, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Col4.Text, Font_Bold, Brushes.Black, 735, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2
        ' ?Œ»Ý‚Ü‚Å‚ÌŒp‘±ŽžŠÔ (h)          >      25.0          h									/ 25.0
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row1.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col2.Text, Font_Normal, Brushes.Black, 465, Sng_Top_Page, drawFormat)
        ' Row 1 shows all four columns in black.
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col3.Text, Font_Normal, Brushes.Black, 600, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row1_Col4.Text, Font_Normal, Brushes.Black, 735, Sng_Top_Page, drawFormat)

        Sng_Top_Page = Sng_Top_Page + 20
        ' ?Œ»Ý‚Ü‚Å‚ÌŒJ‚è•Ô‚µ‰? ?”			>      0          ‰ñ? / 0
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row2.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)

        ' In rows 2 to 4, each of columns 2 to 4 prints a value and a check label, each in its own
        ' ForeColor. That makes six brushes per row, each disposed right after its single use.
        Dim myWriteBrush As Brush : myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row2_Col2.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col2.Text, Font_Normal, myWriteBrush, 465, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row2_Col2_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col2_Chk.Text, Font_Normal, myWriteBrush, 490, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row2_Col3.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col3.Text, Font_Normal, myWriteBrush, 600, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row2_Col3_Chk.ForeColor)
        ' The third-column check sits at 625, 25 past the column edge at 600, mirroring the
        ' 465/490 pair.
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col3_Chk.Text, Font_Normal, myWriteBrush, 625, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row2_Col4.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col4.Text, Font_Normal, myWriteBrush, 735, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row2_Col4_Chk.ForeColor)
        ' The fourth-column check at 760 lines up with the right edge of the period end time and
        ' test length above.
        e.Graphics.DrawString(Usc_Name.Lbl_Row2_Col4_Chk.Text, Font_Normal, myWriteBrush, 760, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        Sng_Top_Page = Sng_Top_Page + 20
        '?ŽŸ‚ÌŒ»’nŒ nŒÀŽŽ—Ì—˜‚Ü‚Å‚Ì‚ÌŽcŠÔ (h)             	>     25.0        h			                NG /25
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row3.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)

        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row3_Col2.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col2.Text, Font_Normal, myWriteBrush, 465, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row3_Col2_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col2_Chk.Text, Font_Normal, myWriteBrush, 490, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row3_Col3.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col3.Text, Font_Normal, myWriteBrush, 600, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row3_Col3_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col3_Chk.Text, Font_Normal, myWriteBrush, 625, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row3_Col4.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col4.Text, Font_Normal, myWriteBrush, 735, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row3_Col4_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row3_Col4_Chk.Text, Font_Normal, myWriteBrush, 760, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        Sng_Top_Page = Sng_Top_Page + 20
        '[–±—L—œƒxƒNƒgƒ‹]                   X: 0.0        Y: 0.0	Z: 0.0 mg				NG
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row4.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)

        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row4_Col2.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col2.Text, Font_Normal, myWriteBrush, 465, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row4_Col2_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col2_Chk.Text, Font_Normal, myWriteBrush, 490, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row4_Col3.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col3.Text, Font_Normal, myWriteBrush, 600, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row4_Col3_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col3_Chk.Text, Font_Normal, myWriteBrush, 625, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row4_Col4.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col4.Text, Font_Normal, myWriteBrush, 735, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Row4_Col4_Chk.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Row4_Col4_Chk.Text, Font_Normal, myWriteBrush, 760, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()

        Sng_Top_Page = Sng_Top_Page + 20
        ' ?V‚¢•„“à‚Ö‚Ì•W€”O“úŽžŠÔ           :  x.xx
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row5.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row5_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row5_Col2.Text, Font_Normal, Brushes.Black, 465, Sng_Top_Page, drawFormat)
        ' Rows 5 and 6 fill all four columns in black and have no check labels.
        e.Graphics.DrawString(Usc_Name.Lbl_Row5_Col3.Text, Font_Normal, Brushes.Black, 600, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row5_Col4.Text, Font_Normal, Brushes.Black, 735, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 20
        ' ?‚Â’Ž‚²‚Æ‚Ìæ‘±‚«—˜—pŒÀŠE‚Ü‚Å‚ÌŽcŠÔ   :  9.0        h
        e.Graphics.DrawString(Usc_Name.Lbl_Header_Row6.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Usc_Name.Lbl_Row6_Col1.Text, Font_Normal, Brushes.Black, 330, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row6_Col2.Text, Font_Normal, Brushes.Black, 465, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row6_Col3.Text, Font_Normal, Brushes.Black, 600, Sng_Top_Page, drawFormat)
        e.Graphics.DrawString(Usc_Name.Lbl_Row6_Col4.Text, Font_Normal, Brushes.Black, 735, Sng_Top_Page, drawFormat)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2
        ' result 
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Result_Col2.ForeColor)
        ' The result row has one bold entry per check position (490, 625, 760) and none under the
        ' first value column at 330.
        e.Graphics.DrawString(Usc_Name.Lbl_Result_Col2.Text, Font_Bold, myWriteBrush, 490, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Result_Col3.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Result_Col3.Text, Font_Bold, myWriteBrush, 625, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        myWriteBrush = New SolidBrush(Usc_Name.Lbl_Result_Col4.ForeColor)
        e.Graphics.DrawString(Usc_Name.Lbl_Result_Col4.Text, Font_Bold, myWriteBrush, 760, Sng_Top_Page, drawFormat)
        myWriteBrush.Dispose()
        Sng_Top_Page = Sng_Top_Page + 28
        e.Graphics.DrawString(Str_TrendTitle, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 7
        ' ====================| Trend Image |====================
        ' DrawImage throws when the image is missing, so both PictureBoxes must hold an image.
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.DrawImage(Pic_TrendImg.Image, Sng_Margin_Left, Sng_Top_Page)
        ' The cursor again moves by the PictureBox height plus 10, not by the bitmap's height.
        Sng_Top_Page = Sng_Top_Page + Pic_TrendImg.Height + 10
        e.Graphics.DrawString(Str_Bunpu, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 20
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Lng_Area_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 7
        ' ====================| Pie Image |====================
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.DrawImage(Pic_PrintImg.Image, Sng_Margin_Left, Sng_Top_Page)
        ' The cursor is left at the pie image's bottom for the caller.
        Sng_Top_Page = Sng_Top_Page + Pic_PrintImg.Height
        Pen_Bold.Dispose()
        Pen_Line.Dispose()
        drawFormat.Dispose()
    End Sub
#End Region
End Class
