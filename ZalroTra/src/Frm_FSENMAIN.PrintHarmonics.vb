' Draws printed report sections onto a PrintPageEventArgs page and builds the chart bitmaps those
' sections print. The three Fnc_Print_* methods share a vertical cursor, Sng_Top_Page. It is
' passed ByRef, so a caller can chain sections, and each method draws titles, ruled lines, label
' texts and PictureBox images at fixed or margin-based positions. SetPrintHeadFoot lays out a
' three-cell header or footer band from the Ary_Dialog_*_Result arrays through Fnc_Out_Item.
' Fnc_Graph_Set fills a chart from a DataTable and result ranges, renders it to a Bitmap and
' stores it in a PictureBox, so it must run before a print method draws that PictureBox's image;
' Fnc_Max yields a rounded Y-axis maximum.
Imports CyteVik.Mod_MCALUTIL
Imports C1.C1Pdf
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Frm_FSENMAIN
    Inherits System.Windows.Forms.Form

#Region "定数／変数／オブジェクト定義"

    ' ヘッダーフッター印刷区分　000224追加
    Private Const Str_PrintFlg_Head As String = "Header"
    ''' <summary>
    ''' These two values are the only ones SetPrintHeadFoot's Select Case acts on; any other
    ''' Str_PrintFlg draws nothing.
    ''' </summary>
    Private Const Str_PrintFlg_Foot As String = "Footer"


    ''' <summary>グラフの高さ</summary>
    Private Const Const_Int_Graph_Height As Integer = 420

    ' ヘッダーフッター指定にする場合追加　00224
    Dim Ary_Dialog_Header_Result() As String    'ヘッダーフッター印刷のフラグを格納するエリア
    ''' <summary>
    ''' SetPrintHeadFoot reads elements 0 to 2 of this array and of Ary_Dialog_Header_Result on
    ''' every call, so both must hold at least three entries before printing starts.
    ''' </summary>
    Dim Ary_Dialog_Footer_Result() As String    'ヘッダーフッター印刷のフラグを格納するエリア

#End Region

#Region "印刷関連"


    ''' <summary>
    ''' 高調波印刷処理
    ''' </summary>
    ''' <param name="Sng_Margin_Left">印刷設定の左余白</param>
    ''' <param name="Sng_Margin_Top">印刷設定の上余白</param>
    ''' <param name="Sng_Margin_Right">印刷設定の右余白</param>
    ''' <param name="Sng_Margin_Bottom">印刷設定の下余白</param>
    ''' <param name="Sng_Top_Page">印刷位置変数</param>
    Private Sub Fnc_Print_Harm2(ByVal Sng_Margin_Left As Single, _
                                ByVal Sng_Margin_Top As Single, _
                                ByVal Sng_Margin_Right As Single, _
                                ByVal Sng_Margin_Bottom As Single, _
                                ByRef Sng_Top_Page As Single, _
                                ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                ByVal Font_Title As Font, _
                                ByVal Font_Bold As Font, _
                                ByVal Font_Normal As Font)


        ' Prints the second harmonics block from the on-screen labels and Pic_PrintImg_Harm2,
        ' moving Sng_Top_Page down as it goes. From a start T, the title lands at T+18, the bold
        ' rule at T+43, the period line at T+45, the judgment text at T+78, the table header at
        ' T+136, the graph at T+156 and the result row at T+178+H, where H is
        ' Dgv_Harm_Test2.Height. The caller gets back T+198+H.
        Dim Stf_Tmp As New System.Drawing.StringFormat
        Dim Sng_Width As Single
        Dim Sng_Height As Single
        Dim Pen_Bold As New Pen(Color.Black, 4)
        Dim Pen_Line As New Pen(Color.Black, 2)


        ' The rules span the full printable width; with margins 50 and 800, each line runs from x
        ' 50 to 800.
        Sng_Width = Sng_Margin_Right - Sng_Margin_Left        '印刷幅
        Sng_Height = Sng_Margin_Bottom - Sng_Margin_Top

        ' With a point origin, Far alignment right-aligns the text so it ends at the given x. The
        ' fixed x values passed with Stf_Tmp below are therefore right edges, while calls without
        ' Stf_Tmp start at their x.
        Stf_Tmp.Alignment = StringAlignment.Far

        Sng_Top_Page = Sng_Top_Page + 18

        'タイトル出力
        e.Graphics.DrawString(Lbl_Harm_Test2.Text, Font_Title, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 25

        '線を描画
        e.Graphics.DrawLine(Pen_Bold, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2

        ' The period is printed as from-date, from-time, range text, to-date and to-time; only
        ' Lbl_Harm2_Period_Range at 510 is left-aligned, and the others end at their x.
        e.Graphics.DrawString(Lbl_Harm2_Period_From_YMD.Text, Font_Normal, Brushes.Black, 390, Sng_Top_Page, Stf_Tmp)
        e.Graphics.DrawString(Lbl_Harm2_Period_From_HMS.Text, Font_Normal, Brushes.Black, 490, Sng_Top_Page, Stf_Tmp)
        e.Graphics.DrawString(Lbl_Harm2_Period_Range.Text, Font_Normal, Brushes.Black, 510, Sng_Top_Page)
        e.Graphics.DrawString(Lbl_Harm2_Period_To_YMD.Text, Font_Normal, Brushes.Black, 660, Sng_Top_Page, Stf_Tmp)
        e.Graphics.DrawString(Lbl_Harm2_Period_To_HMS.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, Stf_Tmp)

        '実行日時を出力
        Sng_Top_Page = Sng_Top_Page + 19
        e.Graphics.DrawString(Lbl_Harm2_ShikenKikan.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, Stf_Tmp)
        Sng_Top_Page = Sng_Top_Page + 14
        e.Graphics.DrawString(Lbl_Harm2_Hantei.Text, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 21

        '線を描画
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2

        e.Graphics.DrawString(Lbl_Harm2_Youkyukikan.Text, Font_Normal, Brushes.Black, Sng_Margin_Left + 20, Sng_Top_Page)
        e.Graphics.DrawString(Lbl_Harm2_Hantei_Youkyukikan.Text, Font_Normal, Brushes.Black, 760, Sng_Top_Page, Stf_Tmp)
        Sng_Top_Page = Sng_Top_Page + 35

        e.Graphics.DrawString(Lbl_Harm2_Header.Text, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        e.Graphics.DrawString(Lbl_Harm2_Header_Col2.Text, Font_Bold, Brushes.Black, 400, Sng_Top_Page, Stf_Tmp)
        e.Graphics.DrawString(Lbl_Harm2_Header_Col3.Text, Font_Bold, Brushes.Black, 730, Sng_Top_Page, Stf_Tmp)
        Sng_Top_Page = Sng_Top_Page + 20

        '線を描画
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)

        'グラフ印刷
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        ' Pic_PrintImg_Harm2.Image must already hold a bitmap, such as the one Fnc_Graph_Set
        ' produces, because DrawImage throws on Nothing. The HighQualityBicubic setting only
        ' matters when GDI+ scales the image.
        e.Graphics.DrawImage(Pic_PrintImg_Harm2.Image, Sng_Margin_Left + 20, Sng_Top_Page)
        ' The cursor advances by the grid control's height plus 20 rather than by the image's
        ' height, so the rule below sits at a distance set by Dgv_Harm_Test2's on-screen size.
        Sng_Top_Page = Sng_Top_Page + 20 + Dgv_Harm_Test2.Height

        ' ****  判定セルの色  ****
        '線を描画
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 2

        ' Each result is drawn with a brush made from its label's ForeColor, so the printed
        ' judgment keeps its on-screen color. Each brush is disposed before the next one is made,
        ' and the three right edges at 524, 649 and 774 are 125 units apart.
        Dim Br As Brush = New SolidBrush(Lbl_Harm2_Result1.ForeColor)
        e.Graphics.DrawString(Lbl_Harm2_Result1.Text, Font_Bold, Br, 524, Sng_Top_Page, Stf_Tmp)
        Br.Dispose()
        Br = New SolidBrush(Lbl_Harm2_Result2.ForeColor)
        e.Graphics.DrawString(Lbl_Harm2_Result2.Text, Font_Bold, Br, 649, Sng_Top_Page, Stf_Tmp)
        Br.Dispose()
        Br = New SolidBrush(Lbl_Harm2_Result3.ForeColor)
        e.Graphics.DrawString(Lbl_Harm2_Result3.Text, Font_Bold, Br, 774, Sng_Top_Page, Stf_Tmp)
        Br.Dispose()

        Sng_Top_Page = Sng_Top_Page + 20
        ' The pens and the StringFormat are created per call and released here; the page Graphics
        ' from the event is not disposed.
        Pen_Bold.Dispose()
        Pen_Line.Dispose()
        Stf_Tmp.Dispose()

    End Sub

    ''' <summary>
    ''' Prints a titled section: a bold rule, the Str_Bunpu heading, a thin rule, then the V2 and V3
    ''' images stacked at the left margin. From a start T, the V2 image sits at T+119 and the V3
    ''' image 20 below the V2 PictureBox's height. Sng_Top_Page returns T+139+H2+H3, where each H is
    ''' a PictureBox height, and both PictureBoxes must hold an image.
    ''' </summary>
    Private Sub Fnc_Print_2page(ByVal Sng_Margin_Left As Single, _
                                ByVal Sng_Margin_Top As Single, _
                                ByVal Sng_Margin_Right As Single, _
                                ByVal Sng_Margin_Bottom As Single, _
                                ByRef Sng_Top_Page As Single, _
                                ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                ByVal Font_Title As Font, _
                                ByVal Font_Bold As Font, _
                                ByVal Font_Normal As Font, _
                                ByVal Str_Title As String, _
                                ByVal Str_Bunpu As String, _
                                ByVal Pic_V2Image As PictureBox, _
                                ByVal Pic_V3Image As PictureBox)
        Dim Stf_Tmp As New System.Drawing.StringFormat
        Dim Sng_Width As Single
        Dim Sng_Height As Single
        Dim Pen_Bold As New Pen(Color.Black, 4)
        Dim Pen_Line As New Pen(Color.Black, 2)

        Sng_Width = Sng_Margin_Right - Sng_Margin_Left        '印刷幅
        Sng_Height = Sng_Margin_Bottom - Sng_Margin_Top
        Stf_Tmp.Alignment = StringAlignment.Far

        Sng_Top_Page = Sng_Top_Page + 18

        'タイトル出力
        e.Graphics.DrawString(Str_Title, Font_Title, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 25

        '線を描画
        e.Graphics.DrawLine(Pen_Bold, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        ' A 35-unit gap separates the bold rule from the heading; no period or judgment text is
        ' printed in this layout.
        Sng_Top_Page = Sng_Top_Page + 35

        e.Graphics.DrawString(Str_Bunpu, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 21

        '線を描画
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 20

        'グラフ印刷
        '画質設定
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        e.Graphics.DrawImage(Pic_V2Image.Image, Sng_Margin_Left, Sng_Top_Page)
        ' The step uses the PictureBox's Height plus a 20-unit gap; when the box was filled by
        ' Fnc_Graph_Set, that height equals the bitmap's height.
        Sng_Top_Page = Sng_Top_Page + Pic_V2Image.Height + 20


        'グラフ印刷
        '画質設定
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.DrawImage(Pic_V3Image.Image, Sng_Margin_Left, Sng_Top_Page)
        ' No gap is added after the last image, so the returned cursor is that image's bottom edge
        ' measured in PictureBox height units.
        Sng_Top_Page = Sng_Top_Page + Pic_V3Image.Height
        Pen_Bold.Dispose()
        Pen_Line.Dispose()
        Stf_Tmp.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the same layout as Fnc_Print_2page, with the Str_Ganyu heading and three images (V1,
    ''' V2, V3) stacked with 20-unit gaps. From a start T the first image is at T+119, and the
    ''' cursor returns T+159+H1+H2+H3.
    ''' </summary>
    Private Sub Fnc_Print_Harm2_2page(ByVal Sng_Margin_Left As Single, _
                                ByVal Sng_Margin_Top As Single, _
                                ByVal Sng_Margin_Right As Single, _
                                ByVal Sng_Margin_Bottom As Single, _
                                ByRef Sng_Top_Page As Single, _
                                ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                ByVal Font_Title As Font, _
                                ByVal Font_Bold As Font, _
                                ByVal Font_Normal As Font, _
                                ByVal Str_Title As String, _
                                ByVal Str_Ganyu As String, _
                                ByVal Pic_V1Image As PictureBox, _
                                ByVal Pic_V2Image As PictureBox, _
                                ByVal Pic_V3Image As PictureBox)
        Dim Stf_Tmp As New System.Drawing.StringFormat
        Dim Sng_Width As Single
        Dim Sng_Height As Single
        Dim Pen_Bold As New Pen(Color.Black, 4)
        Dim Pen_Line As New Pen(Color.Black, 2)

        Sng_Width = Sng_Margin_Right - Sng_Margin_Left        '印刷幅
        Sng_Height = Sng_Margin_Bottom - Sng_Margin_Top
        Stf_Tmp.Alignment = StringAlignment.Far


        Sng_Top_Page = Sng_Top_Page + 18

        'タイトル出力
        e.Graphics.DrawString(Str_Title, Font_Title, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 25

        '線を描画
        e.Graphics.DrawLine(Pen_Bold, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 35

        e.Graphics.DrawString(Str_Ganyu, Font_Bold, Brushes.Black, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 21

        '線を描画
        e.Graphics.DrawLine(Pen_Line, Sng_Margin_Left, Sng_Top_Page, Sng_Margin_Left + Sng_Width, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + 20


        'グラフ印刷
        '画質設定
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        e.Graphics.DrawImage(Pic_V1Image.Image, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + Pic_V1Image.Height + 20

        'グラフ印刷
        '画質設定
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        e.Graphics.DrawImage(Pic_V2Image.Image, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + Pic_V2Image.Height + 20


        'グラフ印刷
        '画質設定
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        e.Graphics.DrawImage(Pic_V3Image.Image, Sng_Margin_Left, Sng_Top_Page)
        Sng_Top_Page = Sng_Top_Page + Pic_V3Image.Height
        Pen_Bold.Dispose()
        Pen_Line.Dispose()
        Stf_Tmp.Dispose()


    End Sub

    ' ****************************************************************
    '　機能：ヘッダー設定処理　フッター設定処理
    '　機能説明：各テストごとの個別プリントでの出力に、ヘッダー設定処理の変わりを定義
    '　　作成日:2011.02.24
    '****************************************************************
    Private Sub SetPrintHeadFoot(ByRef Stf_Tmp As System.Drawing.StringFormat, ByRef Sng_Top As Single, ByRef Sng_Left As Single, _
                             ByRef Sng_Right As Single, ByRef Sng_Bottom As Single, _
                             ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                             ByRef Str_Page As String, _
                             ByVal PrtFont_ExHeadFoot As Font, _
                             ByRef Sng_ExHeadFoot_LR_Width As Single, _
                             ByRef Sng_ExHeadFoot_Height As Single, _
                             ByRef Sng_ExHeadFoot_C_Width As Single, _
                             ByVal Str_PrintFlg As String)    ' 00224
        ' Lays out one header or footer band as three cells side by side at Sng_Top with a shared
        ' height: left and right are Sng_ExHeadFoot_LR_Width wide and the center is
        ' Sng_ExHeadFoot_C_Width wide. With Sng_Left 50, LR 200 and C 300, the cells start at x
        ' 50, 250 and 550 and the band ends at 750. Stf_Tmp is changed in place and is left with
        ' Far alignment after a matched band.
        Dim Str_Tmp As String
        Dim Str_Tmp_L1 As String
        Dim Str_Tmp_C1 As String
        Dim Str_Tmp_R1 As String
        Dim Str_Tmp_L2 As String
        Dim Str_Tmp_C2 As String
        Dim Str_Tmp_R2 As String

        ' ヘッダー部の文言を格納
        Str_Tmp_L1 = Ary_Dialog_Header_Result(0)
        Str_Tmp_C1 = Ary_Dialog_Header_Result(1)
        Str_Tmp_R1 = Ary_Dialog_Header_Result(2)

        ' フッター部の文言を格納
        Str_Tmp_L2 = Ary_Dialog_Footer_Result(0)
        Str_Tmp_C2 = Ary_Dialog_Footer_Result(1)
        Str_Tmp_R2 = Ary_Dialog_Footer_Result(2)

        ' ヘッダーフッター印刷　000224追加 

        Select Case Str_PrintFlg
            Case Str_PrintFlg_Head
                Stf_Tmp.Alignment = StringAlignment.Near
                Stf_Tmp.LineAlignment = StringAlignment.Near

                Str_Tmp = Str_Tmp_L1
                ' A cell whose trimmed text is exactly "1/1" is replaced by Str_Page; any other
                ' text prints as stored.
                If Trim(Str_Tmp) = "1/1" Then Str_Tmp = Str_Page
                ' The text goes through Fnc_Out_Item with both the border and background flags
                ' off, so the cell is filled white and then written.
                Fnc_Out_Item(e, Str_Tmp, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left, _
                             Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)
                ' The image call comes after the text because Fnc_Out_Item paints the whole cell
                ' white; reversing the order would cover whatever Fnc_Out_Image draws in that
                ' rectangle.
                Call Fnc_Out_Image(e, Str_HeadFootPos(0), Sng_Left, Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)

                ' Fnc_Out_Item draws into a RectangleF, so Center here centers the text within the
                ' middle cell, and Far puts the next text against the right cell's right edge.
                Stf_Tmp.Alignment = StringAlignment.Center
                Stf_Tmp.LineAlignment = StringAlignment.Near

                Str_Tmp = Str_Tmp_C1
                If Trim(Str_Tmp) = "1/1" Then Str_Tmp = Str_Page
                Fnc_Out_Item(e, Str_Tmp, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left + Sng_ExHeadFoot_LR_Width, _
                             Sng_Top, Sng_ExHeadFoot_C_Width, Sng_ExHeadFoot_Height)
                Call Fnc_Out_Image(e, Str_HeadFootPos(1), Sng_Left + Sng_ExHeadFoot_LR_Width, Sng_Top, Sng_ExHeadFoot_C_Width, Sng_ExHeadFoot_Height)

                Stf_Tmp.Alignment = StringAlignment.Far
                Stf_Tmp.LineAlignment = StringAlignment.Near

                Str_Tmp = Str_Tmp_R1
                If Trim(Str_Tmp) = "1/1" Then Str_Tmp = Str_Page
                ' The right cell starts at Sng_Left + C + LR, the same x as the footer's Sng_Left
                ' + LR + C; only the order of the sum differs.
                Fnc_Out_Item(e, Str_Tmp, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left + Sng_ExHeadFoot_C_Width + Sng_ExHeadFoot_LR_Width, _
                             Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)
                Call Fnc_Out_Image(e, Str_HeadFootPos(2), Sng_Left + Sng_ExHeadFoot_C_Width + Sng_ExHeadFoot_LR_Width, Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)

            ' The footer mirrors the header cell for cell, using Ary_Dialog_Footer_Result and
            ' Str_HeadFootPos slots 3 to 5 instead of 0 to 2.
            Case Str_PrintFlg_Foot
                Stf_Tmp.Alignment = StringAlignment.Near
                Stf_Tmp.LineAlignment = StringAlignment.Near

                Str_Tmp = Str_Tmp_L2
                If Trim(Str_Tmp) = "1/1" Then Str_Tmp = Str_Page
                Fnc_Out_Item(e, Str_Tmp, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left, _
                             Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)
                Call Fnc_Out_Image(e, Str_HeadFootPos(3), Sng_Left, Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)

                Stf_Tmp.Alignment = StringAlignment.Center
                Stf_Tmp.LineAlignment = StringAlignment.Near

                Str_Tmp = Str_Tmp_C2
                If Trim(Str_Tmp) = "1/1" Then Str_Tmp = Str_Page
                Fnc_Out_Item(e, Str_Tmp, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left + Sng_ExHeadFoot_LR_Width, _
                             Sng_Top, Sng_ExHeadFoot_C_Width, Sng_ExHeadFoot_Height)
                Call Fnc_Out_Image(e, Str_HeadFootPos(4), Sng_Left + Sng_ExHeadFoot_LR_Width, Sng_Top, Sng_ExHeadFoot_C_Width, Sng_ExHeadFoot_Height)

                Stf_Tmp.Alignment = StringAlignment.Far
                Stf_Tmp.LineAlignment = StringAlignment.Near

                Str_Tmp = Str_Tmp_R2
                If Trim(Str_Tmp) = "1/1" Then Str_Tmp = Str_Page
                Fnc_Out_Item(e, Str_Tmp, PrtFont_ExHeadFoot, Stf_Tmp, False, False, Sng_Left + Sng_ExHeadFoot_LR_Width + Sng_ExHeadFoot_C_Width, _
                             Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)
                Call Fnc_Out_Image(e, Str_HeadFootPos(5), Sng_Left + Sng_ExHeadFoot_LR_Width + Sng_ExHeadFoot_C_Width, Sng_Top, Sng_ExHeadFoot_LR_Width, Sng_ExHeadFoot_Height)

        End Select

    End Sub

    ''' <summary>
    ''' 汎用印刷アイテム出力
    ''' </summary>
    ''' <param name="Arg_Txt">表示文字列</param>
    ''' <param name="Arg_Font">文字フォント</param>
    ''' <param name="Arg_StrFormat">文字配置</param>
    ''' <param name="Arg_Border">枠有無</param>
    ''' <param name="Arg_BkColor">背景有無</param>
    ''' <param name="Arg_X">Ｘ座標</param>
    ''' <param name="Arg_Y">Ｙ座標</param>
    ''' <param name="Arg_Width">幅</param>
    ''' <param name="Arg_Height">高さ</param>
    Private Sub Fnc_Out_Item(ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
                                ByVal Arg_Txt As String, _
                                ByVal Arg_Font As Font, _
                                ByVal Arg_StrFormat As StringFormat, _
                                ByVal Arg_Border As Boolean, _
                                ByVal Arg_BkColor As Boolean, _
                                ByVal Arg_X As Single, _
                                ByVal Arg_Y As Single, _
                                ByVal Arg_Width As Single, _
                                ByVal Arg_Height As Single)

        ' Draws one text cell. It fills the rectangle Moccasin or white, optionally outlines it in
        ' black, then draws the text inside the rectangle with the given StringFormat. Alignment
        ' is therefore relative to the cell, and GDI+ wraps and clips the text to it.
        Dim X As Single
        Dim Y As Single
        Dim Width As Single
        Dim Height As Single
        Dim Str_Err As String
        Dim Str_NaN As String

        X = Arg_X * 1
        Y = Arg_Y * 1
        Width = Arg_Width * 1
        Height = Arg_Height * 1
        Str_Err = ""
        ' Str_NaN is the current culture's text for Double.NaN, so a value formatted as NaN under
        ' the same culture is caught below and printed as Str_Err.
        Str_NaN = Double.NaN.ToString

        ' Any exception raised while filling, outlining or writing the cell is caught and
        ' discarded, so the rest of the page still prints.
        Try
            If Arg_BkColor Then
                e.Graphics.FillRectangle(Brushes.Moccasin, X, Y, Width, Height)
            Else
                e.Graphics.FillRectangle(Brushes.White, X, Y, Width, Height)
            End If
            If Arg_Border Then
                e.Graphics.DrawRectangle(Pens.Black, X, Y, Width, Height)
            End If
            ' The match is on the exact string, so blank or other non-numeric text prints
            ' unchanged.
            If Arg_Txt = Str_NaN Then Arg_Txt = Str_Err

            e.Graphics.DrawString(Arg_Txt, Arg_Font, Brushes.Black, New RectangleF(X, Y, Width, Height), Arg_StrFormat)

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "グラフ表示用"
    ''' <summary>
    ''' 最大値を取得して、10を単位として切り上げる
    ''' </summary>
    ''' <param name="Dtb_Table">取得対象のテーブル</param>
    ''' <returns>10単位に切り上げた対象テーブルのY軸の最大値</returns>
    Private Function Fnc_Max(ByVal Dtb_Table As System.Data.DataTable) As Double
        ' Scans columns 1 to 3 of every row (column 0 is skipped), takes absolute values and keeps
        ' the largest. Each of those cells must convert with CDbl from its ToString text, and the
        ' table needs at least four columns.
        Dim Dbl_Max As Double
        Dim XCount As Integer
        Dim YCount As Integer
        Dim Dbl_Tmp As Double

        Dbl_Max = 0
        For XCount = 0 To Dtb_Table.Rows.Count - 1
            For YCount = 1 To 3
                Dbl_Tmp = Math.Abs(CDbl(Dtb_Table.Rows(XCount)(YCount).ToString()))
                If Dbl_Max < Dbl_Tmp Then
                    Dbl_Max = Dbl_Tmp
                End If
            Next
        Next

        ' An empty table or all-zero data returns NaN, the same value Fnc_Graph_Set uses as its
        ' Dbl_MaxY default. In the chart control, an axis Maximum of NaN means automatic scaling.
        If Dbl_Max = 0 Then
            Dbl_Max = Double.NaN
        Else
            ' 10単位に切り上げ
            Dbl_Max = Math.Ceiling(Dbl_Max / 10) * 10
        End If
        Return Dbl_Max
    End Function
    ''' <summary>
    ''' グラフデータ設定
    ''' </summary>
    ''' <param name="Str_TestName">テスト項目名</param>
    ''' <param name="Cht_Name">出力に使用するグラフコントロール</param>
    ''' <param name="Dtb_Table">値の入ったデータテーブル</param>
    ''' <param name="Stl_Range">出力に使用するストリップライン</param>
    ''' <param name="Str_Unit">単位</param>
    ''' <param name="Str_ChartColor">グラフの色</param>
    ''' <param name="Str_ChartColor_BG">背景色</param>
    ''' <param name="Pic_PrintImg">印刷用イメージ格納PICBOX</param>
    ''' <param name="Str_Title">タイトル(V1 or V2 or V3)</param>
    ''' <param name="Dbl_MaxY">Y軸最大値</param>
    Private Sub Fnc_Graph_Set(ByVal Str_TestName As String, _
                              ByVal Cht_Name As System.Windows.Forms.DataVisualization.Charting.Chart, _
                              ByVal Dtb_Table As System.Data.DataTable, _
                              ByVal Stl_Range As System.Windows.Forms.DataVisualization.Charting.StripLine, _
                              ByVal Str_Unit As String, _
                              ByVal Str_ChartColor As String, _
                              ByVal Str_ChartColor_BG As String, _
                              ByVal Pic_PrintImg As System.Windows.Forms.PictureBox, _
                              Optional ByVal Str_Title As String = "", _
                              Optional ByVal Dbl_MaxY As Double = Double.NaN)

        ' Builds a single-series chart from Dtb_Table, shades the range from Dbl_Lower to
        ' Dbl_Upper_Limit as a strip on the X axis, renders the chart to a new Bitmap and hands it
        ' to Pic_PrintImg. The X-axis bounds come from two result pairs in Dic_Result, and the Y
        ' maximum comes from Dbl_MaxY.
        Dim Dbl_Max As Double
        Dim Dbl_Min As Double
        Dim Dbl_Base As Double
        Dim Dbl_Upper_Limit As Double
        Dim Dbl_Lower_Limit As Double
        Dim Dbl_PlusRange As Double
        Dim Dbl_MinusRange As Double
        Dim Int_XCount As Integer
        Dim Int_YCount As Integer
        Dim Int_Index As Integer
        Dim Ser_BarGraph As New Series(Str_TestName)

        Dim G2 As System.Drawing.Bitmap
        Dim G_Index As Integer

        Int_Index = 1
        Int_YCount = 0

        Dim Dbl_Lower As Double
        Dim Dbl_Upper As Double

        ' 範囲設定
        Dbl_Lower = 0
        Dbl_Upper = 0
        ' The pair under Ary_ResultKey(1) supplies Dbl_Lower (element 0) and Dbl_Upper (element
        ' 1); the pair under Ary_ResultKey(2) supplies Dbl_Upper_Limit (0) and Dbl_Lower_Limit
        ' (1). Each text passes through Utl_LocalizeDecSepa before IsNumeric, and a non-numeric
        ' value leaves its variable at 0.
        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString())(0))) Then
            Dbl_Lower = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString())(0)))
        End If
        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString())(1))) Then
            Dbl_Upper = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(1).ToString())(1)))
        End If

        Dbl_Upper_Limit = 0
        Dbl_Lower_Limit = 0
        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString())(0))) Then
            Dbl_Upper_Limit = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString())(0)))
        End If
        If IsNumeric(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString())(1))) Then
            Dbl_Lower_Limit = CDbl(Utl_LocalizeDecSepa(Dic_Result(Ary_ResultKey(2).ToString())(1)))
        End If

        ' The X range pads the span from Dbl_Lower to Dbl_Upper_Limit by half that span on each
        ' side. With Lower 40 and Upper_Limit 60, the span is 20, the base 30 and the max 70. With
        ' Lower 10 and Upper_Limit 50, the base is -10, which is clamped to 0 below, and the max
        ' is 70.
        Dbl_Base = Dbl_Lower - ((Dbl_Upper_Limit - Dbl_Lower) * 0.5)
        Dbl_Max = Dbl_Upper_Limit + ((Dbl_Upper_Limit - Dbl_Lower) * 0.5)

        If Dbl_Base < 0 Then
            Dbl_Base = 0
        End If

        '最大値より判定範囲が大きい場合は範囲を元に最大値設定
        If Dbl_Base <= Dbl_Upper Then
            Dbl_Min = Dbl_Base
        Else
            Dbl_Min = Dbl_Upper
        End If

        If Dbl_Max >= Dbl_Lower_Limit Then
            Dbl_Max = Dbl_Max
        Else
            Dbl_Max = Dbl_Lower_Limit
        End If

        With Cht_Name
            .Series.Clear()
            .Width = Const_Int_Graph_Width
            .Height = Const_Int_Graph_Height
            .ChartAreas(0) _
            .AxisY() _
            .MinorGrid.Enabled = False
            .ChartAreas(0) _
            .AxisY() _
            .MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
            ' Y always starts at 0; leaving Dbl_MaxY at its NaN default lets the chart scale the Y
            ' top automatically.
            .ChartAreas(0).AxisY().Minimum = 0
            .ChartAreas(0).AxisY().Maximum = Dbl_MaxY

            .ChartAreas(0) _
            .AxisX.Maximum = Ceiling(Dbl_Max, 3)
            .ChartAreas(0) _
            .AxisX.Minimum = Floor(Dbl_Min, 3)

            .ChartAreas(0) _
            .AxisX.MinorGrid.Enabled = False
            .ChartAreas(0) _
            .AxisX.MajorGrid.Enabled = False
            .ChartAreas(0).AxisX.LabelStyle.Format = "##0.0"

            ' The title selects the data column: V1 uses column 1, V2 column 2 and V3 column 3,
            ' while an empty or unmatched title keeps column 1.
            If Str_Title = Str_Graph_Title_V1 Then
                Int_Index = 1
            ElseIf Str_Title = Str_Graph_Title_V2 Then
                Int_Index = 2
            ElseIf Str_Title = Str_Graph_Title_V3 Then
                Int_Index = 3
            End If

            '============================================
            'グラフに値を設定
            '============================================

            For Int_XCount = 0 To Dtb_Table.Rows.Count - 1
                ' Column 0 gives each point's X and the selected column its Y; both are stored as
                ' absolute values and must convert with CDbl.
                Ser_BarGraph.Points.AddXY(Math.Abs(CDbl(Dtb_Table.Rows(Int_XCount)(0).ToString())), Math.Abs(CDbl(Dtb_Table.Rows(Int_XCount)(Int_Index).ToString())))
            Next

            '最大最小値の枠を追加
            If Cht_Name.ChartAreas(0).AxisX.StripLines.Count > 0 Then
                Cht_Name.ChartAreas(0).AxisX.StripLines.RemoveAt(0)
            End If

            ' 002.Y 追加
            Stl_Range.Interval = 0
            ' 最大最小値でVOffsetとStripWidthを設定し変更する
            Stl_Range.IntervalOffset = Math.Abs(Dbl_Lower)
            Stl_Range.StripWidth = Math.Abs(Dbl_Upper_Limit) - Math.Abs(Dbl_Lower)
            Stl_Range.BackColor = ColorTranslator.FromHtml("0x" & Str_ChartColor_BG)
            ' The color text is read with a 0x prefix, then its alpha is replaced by 192 of 255,
            ' leaving the strip fill and border partly transparent.
            Stl_Range.BackColor = Color.FromArgb(192, Stl_Range.BackColor)
            Stl_Range.BorderColor = ColorTranslator.FromHtml("0x" & Str_ChartColor_BG)
            Stl_Range.BorderColor = Color.FromArgb(192, Stl_Range.BorderColor)
            Cht_Name.ChartAreas(0).AxisX.StripLines.Add(Stl_Range)
            .Series.Add(Ser_BarGraph)
            ' With RangeColumn and PointWidth 1.0, each column fills its whole X interval, so
            ' adjacent columns touch.
            .Series(Str_TestName).ChartType = DataVisualization.Charting.SeriesChartType.RangeColumn
            .Series(Str_TestName).Item("PointWidth") = "1.0"

            '============================================
            'タイトル名の追加
            '============================================

            '最初にデータをクリアしないと２重にデータを持つ場合があり
            .Titles.Clear()

            'グラフにタイトル名を付ける
            If Str_Title <> "" Then
                ' The optional title takes index 0 and pushes the unit title to index 1;
                ' Int_YCount holds the index the next title gets.
                .Titles.Add("")
                .Titles(Int_YCount).Alignment = ContentAlignment.TopLeft
                .Titles(Int_YCount).Font = New Font(My.Resources.PrtFontType, 16, FontStyle.Bold)
                .Titles(Int_YCount).Text = Str_Title
                Int_YCount = Int_YCount + 1
            End If

            '単位を付ける
            .Titles.Add("")
            ' Title positions are percentages of the chart, so the unit label sits in a 5 by 5 box
            ' at the bottom-right corner.
            .Titles(Int_YCount).Position.Y = 95
            .Titles(Int_YCount).Position.X = 96
            .Titles(Int_YCount).Position.Width = 5
            .Titles(Int_YCount).Position.Height = 5
            .Titles(Int_YCount).Font = New Font(My.Resources.PrtFontType, 12, FontStyle.Bold)
            .Titles(Int_YCount).Text = Str_Unit

            '色設定
            .Series(Str_TestName).Color = ColorTranslator.FromHtml("0x" & Str_ChartColor)

            ' The bitmap matches the chart's size, and the PictureBox is resized to match, so the
            ' print methods' PictureBox-height cursor steps line up with the drawn image.
            G2 = New Bitmap(.Width, .Height)

            .DrawToBitmap(G2, New Rectangle(0, 0, .Width, .Height))
            Pic_PrintImg.Width = .Width
            Pic_PrintImg.Height = .Height
            ' The previous image is disposed only after the new one is assigned, so the PictureBox
            ' never points at a disposed bitmap; on the first call it is Nothing and disposal is
            ' skipped.
            Dim Img_Old As Image = Pic_PrintImg.Image
            Pic_PrintImg.Image = G2
            If Img_Old IsNot Nothing Then Img_Old.Dispose()
        End With
    End Sub

#End Region

  
End Class
