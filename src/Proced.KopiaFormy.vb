' Replays a recorded drawing onto the given Graphics, for the screen or for printing, and draws
' radial marks around a chart centre. kopiaFormy chooses a druk*.prn file from kopiaAkt, may
' reload a map through wczytajMape, shifts the origin, then reads records until end of file: each
' record is a keyword followed by its own fixed list of fields. When drukuj is set some colours
' are swapped (white to black, and in places yellow to orange and cyan to navy), and kolor = 0
' forces monochrome output. Pie fills reuse brushes set by earlier records, so record order in the
' file matters.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Math
Imports System.Windows.Forms.SystemInformation
Imports ASTROLOG_5._0.Funkcje
Imports ASTROLOG_5._0.Deklar

Partial Module Proced
   ''' <summary>
   ''' Reads one druk*.prn file record by record and draws each record on graph; the file stays open
   ''' when the loop ends and is closed at the start of the next call.
   ''' </summary>
   Public Sub kopiaFormy(ByVal graph As Graphics)
      Dim w_long As Single
      Dim w_lat As Single
      Dim x1 As Single
      Dim y1 As Single
      Dim x2 As Single
      Dim y2 As Single
      Dim R As Single
      Dim y3 As Single
      Dim x3 As Single
      Dim ba As Single
      Dim bs As Single
      Dim br1 As Byte
      Dim bg1 As Byte
      Dim bb1 As Byte
      Dim gr As Byte
      Dim barwaTla As Color
      Dim kolpis As Pen
      Dim d_line_end As String = ""
      Dim tekst As String = ""
      Dim x_row, s1 As String
      Dim f_style As String = "0"
      ' f_klocek1 starts as Navy, so a "fill" record that comes before any "clear" or "term"
      ' record hollows its sector with Navy.
      Dim f_klocek As Brush = Brushes.LightSalmon
      Dim f_klocek1 As Brush = Brushes.Navy

      ' For a sphere horoscope in graphic mode nothing is opened or drawn; control jumps straight
      ' to the end.
      If horoskop = "sfera" And grafik = True Then GoTo 100
      'ścieżka
      If druknum1 > 0 Then FileClose(druknum1) Else druknum1 = FreeFile()

      ' When printing, or for copy 0, the map reload is decided by the current lw; for any other
      ' copy on screen it is decided by the type stored in kopiaTab(kopiaAkt, 0).
      If drukuj = True Or kopiaAkt = 0 Then
         If lw = "v" Then
            astromapa = kopiaTab(0, 1)
            Call wczytajMape(0, graph)
         End If
         If drukuj Then
            'poziom, prawy górny róg
            Dim y_pos As Short = 96
            ' A True condition converts to -1, so the x offset is 74 - 56 = 18 for a non-oriented
            ' "v" chart and 74 otherwise.
            Dim x_pos As Short = 74 + 28 * 2 * (Not orient And lw = "v")
            graph.TranslateTransform(x_pos, y_pos)
         Else
            If kopiaAkt = 0 And lw <> "v" And grafik = False Then
               ' Same pattern: the shift is 68 - 63 = 5 when the whole condition is True, else 68.
               Dim x_pos As Short = 68 + 63 * (orient And Not drukuj And Not (lw = "@" Or okresowe = "t" Or horoskop = "gwiazdySfer" Or horoskop = "figuryTranzyt" Or (lw = "m" And sortuj)))
               graph.TranslateTransform(x_pos, 0)
            End If
         End If
         ' Copy 0 reads druk0.prn and copy N reads druk<N>.prn, all from the startup folder.
         If kopiaAkt = 0 Then
            FileOpen(druknum1, System.Windows.Forms.Application.StartupPath & "\druk0.prn", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
         Else
            FileOpen(druknum1, System.Windows.Forms.Application.StartupPath & "\druk" & kopiaAkt.ToString & ".prn", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
         End If
      Else
         If kopiaTab(kopiaAkt, 0) = "v" Then
            astromapa = kopiaTab(kopiaAkt, 1)
            Call wczytajMape(0, graph)
         End If
         FileOpen(druknum1, System.Windows.Forms.Application.StartupPath & "\druk" & kopiaAkt & ".prn", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
      End If
      'nagłówek
      Do
         ' Each pass reads a keyword and then exactly the fields that keyword expects; a token
         ' matching no Case is skipped and the next field is read as a keyword.
         Input(druknum1, tekst)
         Select Case tekst
            Case "line"
               Input(druknum1, x1)
               Input(druknum1, y1)
               Input(druknum1, x2)
               Input(druknum1, y2)
               Input(druknum1, br1)
               Input(druknum1, bg1)
               Input(druknum1, bb1)
               Input(druknum1, gr)
               ' A white line on paper, or any line in monochrome mode, is drawn black; gr is the
               ' pen width.
               If (drukuj = True And Color.FromArgb(br1, bg1, bb1) = Color.FromArgb(255, 255, 255)) Or kolor = 0 Then
                  kolpis = New Pen(Color.Black, gr)
               Else
                  kolpis = New Pen(Color.FromArgb(br1, bg1, bb1), gr)
               End If
               kolpis.DashStyle = Drawing2D.DashStyle.Solid
               graph.DrawLine(kolpis, x1, y1, x2, y2)
               kolpis.Dispose()
            Case "lindot"
               Input(druknum1, x1)
               Input(druknum1, y1)
               Input(druknum1, x2)
               Input(druknum1, y2)
               Input(druknum1, br1)
               Input(druknum1, bg1)
               Input(druknum1, bb1)
               Input(druknum1, gr)
               If (drukuj = True And Color.FromArgb(br1, bg1, bb1) = Color.FromArgb(255, 255, 255)) Or kolor = 0 Then
                  kolpis = New Pen(Color.Black, gr)
               Else
                  kolpis = New Pen(Color.FromArgb(br1, bg1, bb1), gr)
               End If
               kolpis.DashStyle = Drawing2D.DashStyle.Dot
               graph.DrawLine(kolpis, x1, y1, x2, y2)
               kolpis.Dispose()
            Case "linprzer"
               Input(druknum1, x1)
               Input(druknum1, y1)
               Input(druknum1, x2)
               Input(druknum1, y2)
               Input(druknum1, br1)
               Input(druknum1, bg1)
               Input(druknum1, bb1)
               Input(druknum1, gr)
               If (drukuj = True And Color.FromArgb(br1, bg1, bb1) = Color.FromArgb(255, 255, 255)) Or kolor = 0 Then
                  kolpis = New Pen(Color.Black, gr)
               Else
                  kolpis = New Pen(Color.FromArgb(br1, bg1, bb1), gr)
               End If
               kolpis.DashStyle = Drawing2D.DashStyle.Dash
               graph.DrawLine(kolpis, x1, y1, x2, y2)
               kolpis.Dispose()
            Case "prostokatpelny"
               Input(druknum1, x1)
               Input(druknum1, y1)
               Input(druknum1, x2)
               Input(druknum1, y2)
               Input(druknum1, br1)
               Input(druknum1, bg1)
               Input(druknum1, bb1)
               ' barwaTla is the screen background for tlo_old 2 to 6; for other values it keeps
               ' its previous value.
               If tlo_old = 2 Then
                  barwaTla = System.Drawing.Color.FromArgb(192, 192, 255)
               ElseIf tlo_old = 3 Then
                  barwaTla = System.Drawing.Color.FromArgb(0, 0, 128)
               ElseIf tlo_old = 4 Then
                  barwaTla = System.Drawing.Color.FromArgb(192, 192, 192)
               ElseIf tlo_old = 5 Then
                  barwaTla = System.Drawing.Color.FromArgb(64, 64, 64)
               ElseIf tlo_old = 6 Then
                  barwaTla = System.Drawing.Color.FromArgb(0, 0, 0)
               End If
               ' A filled rectangle matching the screen background is painted white when printing,
               ' so the background is not reproduced on paper.
               If (drukuj = True And Color.FromArgb(br1, bg1, bb1) = barwaTla) Or kolor = 0 Then
                  barwa = System.Drawing.Color.White
               Else
                  barwa = Color.FromArgb(br1, bg1, bb1)
               End If
               Using pedzel As New SolidBrush(barwa)
                  ' The origin stays at (x1, y1) and only the size uses Abs, so x1 = 10, x2 = 4
                  ' gives a 6-wide rectangle starting at x = 10.
                  graph.FillRectangle(pedzel, New Rectangle(x1, y1, Abs(x2 - x1), Abs(y2 - y1)))
               End Using

            Case "prostokatpusty"
               Input(druknum1, x1)
               Input(druknum1, y1)
               Input(druknum1, x2)
               Input(druknum1, y2)
               Input(druknum1, br1)
               Input(druknum1, bg1)
               Input(druknum1, bb1)
               Input(druknum1, gr)
               If (drukuj = True And Color.FromArgb(br1, bg1, bb1) = Color.FromArgb(255, 255, 255)) Or kolor = 0 Then
                  kolpis = New Pen(Color.Black, gr)
               Else
                  kolpis = New Pen(Color.FromArgb(br1, bg1, bb1), gr)
               End If
               graph.DrawRectangle(kolpis, New Rectangle(x1, y1, Abs(x2 - x1), Abs(y2 - y1)))
               kolpis.Dispose()
            Case "okrag"
               Input(druknum1, w_long)
               Input(druknum1, w_lat)
               Input(druknum1, R)
               Input(druknum1, br1)
               Input(druknum1, bg1)
               Input(druknum1, bb1)
               Input(druknum1, gr)
               'tlo drukarka nie drukuje czarnego tła
               tlo_old = tlo_old
               ' Only white circles with R > 4 become black on paper; smaller white circles stay
               ' white.
               If (drukuj = True And Color.FromArgb(br1, bg1, bb1) = Color.FromArgb(255, 255, 255) And R > 4) Or kolor = 0 Then
                  kolpis = New Pen(Color.Black, gr)
               ElseIf drukuj And br1 = 255 And bg1 = 255 And bb1 = 0 Then
                  kolpis = New Pen(Color.Orange, gr)
               ElseIf drukuj And br1 = 0 And bg1 = 255 And bb1 = 255 Then
                  kolpis = New Pen(Color.Navy, gr)
               Else
                  kolpis = New Pen(Color.FromArgb(br1, bg1, bb1), gr)
               End If
               ' R is used as both width and height of the bounding box, so it is the diameter and
               ' (w_long, w_lat) is the top-left corner.
               graph.DrawEllipse(kolpis, w_long, w_lat, R, R)
               kolpis.Dispose()
            Case "obraz"
               Input(druknum1, sciezka)
               Input(druknum1, w_long)
               Input(druknum1, w_lat)
               Input(druknum1, R)
               Dim image As New Bitmap(sciezka)
               ' R scales the bitmap, e.g. R = 0.5 draws a 64x64 image at 32x32.
               graph.DrawImage(image, w_long, w_lat, image.Width * R, image.Height * R)
               image.Dispose()
            Case "fill"
               Input(druknum1, w_long)
               Input(druknum1, w_lat)
               Input(druknum1, R)
               Input(druknum1, bg1)
               Input(druknum1, gr)
               Input(druknum1, ba)
               Input(druknum1, bs)
               ' Unlike "okrag", (w_long, w_lat) is the centre and R the radius here; bg1 selects
               ' one of four colours repeating every four values (1, 5, 9 salmon; 2, 6, 10 pale
               ' yellow; 3, 7, 11 light green; 4, 8, 12 sky blue), and outside 1 to 12 the
               ' previous brush is kept.
               Dim rectfill As New Rectangle(w_long - R, w_lat - R, 2 * R, 2 * R)
               'wypełnienie wycinka koła
               If kolor = 0 Then : f_klocek = Brushes.White
               ElseIf bg1 = 1 Then : f_klocek = Brushes.LightSalmon
               ElseIf bg1 = 2 Then : f_klocek = New SolidBrush(Color.FromArgb(255, 255, 128))
               ElseIf bg1 = 3 Then : f_klocek = Brushes.LightGreen
               ElseIf bg1 = 4 Then : f_klocek = Brushes.LightSkyBlue

               ElseIf bg1 = 5 Then : f_klocek = Brushes.LightSalmon
               ElseIf bg1 = 6 Then : f_klocek = New SolidBrush(Color.FromArgb(255, 255, 128))
               ElseIf bg1 = 7 Then : f_klocek = Brushes.LightGreen
               ElseIf bg1 = 8 Then : f_klocek = Brushes.LightSkyBlue

               ElseIf bg1 = 9 Then : f_klocek = Brushes.LightSalmon
               ElseIf bg1 = 10 Then : f_klocek = New SolidBrush(Color.FromArgb(255, 255, 128))
               ElseIf bg1 = 11 Then : f_klocek = Brushes.LightGreen
               ElseIf bg1 = 12 Then : f_klocek = Brushes.LightSkyBlue
               End If
               ' Each bg1 step moves the 30-degree sector back by 30 degrees and each bs step
               ' forward: ba = 0, bg1 = 3, bs = 0 gives a start angle of -60.
               graph.FillPie(f_klocek, rectfill, ba - 30 * (bg1 - 1) + 30 * bs, 30)
               'czysto obszar wykraju wycinka koła
               R = R - gr
               ' Shrinking the radius by gr and refilling the same sector with the background
               ' brush leaves only a band gr wide coloured; with tlo <= 1 the whole sector stays
               ' filled.
               rectfill = New Rectangle(w_long - R, w_lat - R, 2 * R, 2 * R)
               If tlo > 1 Then graph.FillPie(f_klocek1, rectfill, ba - 30 * (bg1 - 1) + 30 * bs, 30)
            Case "pie"
               Input(druknum1, w_long)
               Input(druknum1, w_lat)
               Input(druknum1, R)
               Input(druknum1, bg1)
               Dim rectfill As New Rectangle(w_long - R, w_lat - R, 2 * R, 2 * R)
               ' The sector spans 180 - 30*bg1 to 180 - 30*(bg1 - 1), e.g. bg1 = 1 covers 150 to
               ' 180 degrees.
               graph.FillPie(Brushes.Gainsboro, rectfill, 180 - 30 * bg1, 30)  'narysowanie wycinka koła
            Case "clear"
               Input(druknum1, w_long)
               Input(druknum1, w_lat)
               Input(druknum1, R)
               ' Fills a whole disc with the background colour, and the brush chosen here is also
               ' what later "fill" records use to hollow their sectors.
               Dim rectfill As New Rectangle(w_long - R, w_lat - R, 2 * R, 2 * R)
               'wypełnienie koła
               If drukuj Then : f_klocek1 = Brushes.White
               ElseIf tlo < 2 Then : f_klocek1 = Brushes.White
               ElseIf tlo = 2 Then : f_klocek1 = Brushes.LightSteelBlue
               ElseIf tlo = 3 Then : f_klocek1 = Brushes.Navy
               ElseIf tlo = 4 Then : f_klocek1 = Brushes.Silver
               ElseIf tlo = 5 Then : f_klocek1 = Brushes.DimGray
               ElseIf tlo = 6 Then : f_klocek1 = Brushes.Black
               End If
               graph.FillPie(f_klocek1, rectfill, 0, 360)
            Case "term"
               Input(druknum1, x1)
               Input(druknum1, y1)
               Input(druknum1, x3)
               Input(druknum1, x2)
               Input(druknum1, y2)
               Input(druknum1, y3)
               Input(druknum1, w_long)
               Input(druknum1, w_lat)
               ' Outer ring bounds: top-left (x1, y1), side x3; the inner disc uses (x2, y2) with
               ' side y3.
               Dim rectterm1 As New Rectangle(x1, y1, x3, x3)
               ' ik is not local, so it must be reset before summing the segment widths.
               ik = 0
               For ile As Short = 1 To 60
                  If terEgip Then
                     ' One digit per segment (60 in all) gives its colour code; terEgip selects
                     ' which pair of tables is used.
                     ik2 = CShort(Mid(term2, ile, 1))
                  Else
                     ik2 = CShort(Mid(term4, ile, 1))
                  End If
                  If kolor = 0 Then : f_klocek = Brushes.White
                  ElseIf ik2 = 1 Then : f_klocek = Brushes.DarkOrange
                  ElseIf ik2 = 2 Then : f_klocek = Brushes.LimeGreen
                  ElseIf ik2 = 3 Then : f_klocek = Brushes.Red
                  ElseIf ik2 = 4 Then : f_klocek = Brushes.MediumBlue
                  ElseIf ik2 = 5 Then : f_klocek = Brushes.DarkViolet
                  End If
                  If terEgip Then
                     ' Two digits per segment give its width in degrees, so the width table holds
                     ' 120 characters.
                     ik1 = CShort(Mid(term1, 2 * ile - 1, 2))
                  Else
                     ik1 = CShort(Mid(term3, 2 * ile - 1, 2))
                  End If
                  ' ik is the running total of widths; each pie covers w_long - 30*w_lat - ik up
                  ' to that value + ik1, so segments touch. With widths 6 then 8 and w_long =
                  ' w_lat = 0 they span -6 to 0 and -14 to -6.
                  ik = ik + ik1
                  If kolor = 0 Then
                     ' In monochrome only a 0.1-degree black sliver marks each segment boundary
                     ' instead of a coloured fill.
                     graph.FillPie(Brushes.Black, rectterm1, w_long - ik - 30 * w_lat, 0.1)
                  Else
                     graph.FillPie(f_klocek, rectterm1, w_long - ik - 30 * w_lat, ik1)
                  End If
               Next
               'narysowanie wewnętrzengo okręgu i wypełnienie
               Dim rect As New Rectangle(x2, y2, y3, y3)
               ' Filling the inner disc with the background leaves only the ring of segments
               ' visible.
               If drukuj Then : f_klocek1 = Brushes.White
               ElseIf tlo < 2 Then : f_klocek1 = Brushes.White
               ElseIf tlo = 2 Then : f_klocek1 = Brushes.LightSteelBlue
               ElseIf tlo = 3 Then : f_klocek1 = Brushes.Navy
               ElseIf tlo = 4 Then : f_klocek1 = Brushes.Silver
               ElseIf tlo = 5 Then : f_klocek1 = Brushes.DimGray
               ElseIf tlo = 6 Then : f_klocek1 = Brushes.Black
               End If
               graph.FillPie(f_klocek1, rect, 0, 360)
            Case "print"
               Input(druknum1, d_line_end)
               Input(druknum1, fontName)
               Input(druknum1, fontSize)
               Input(druknum1, f_style)
               ' Style codes other than 0, 1, 2 and 4 leave fontStyl as set by the previous text
               ' record.
               If f_style = "0" Then : fontStyl = FontStyle.Regular
               ElseIf f_style = "1" Then : fontStyl = FontStyle.Bold
               ElseIf f_style = "2" Then : fontStyl = FontStyle.Italic
               ElseIf f_style = "4" Then : fontStyl = FontStyle.Underline
               End If
               Input(druknum1, br1)
               Input(druknum1, bg1)
               Input(druknum1, bb1)
               Input(druknum1, fnhpos)
               Input(druknum1, fnhcsrlin)

               ' Input splits fields on commas and quotes, so text is stored in substitute form:
               ' for Astrolog fonts a whole-field code ("pr", "cu", "sp") stands for comma, quote
               ' or space, and for other fonts each backtick and tilde becomes a comma or space.
               If Left(fontName, 8) = "Astrolog" Then
                  If d_line_end = "pr" Then
                     d_line_end = ","
                  ElseIf d_line_end = "cu" Then
                     d_line_end = """"
                  ElseIf d_line_end = "sp" Then
                     d_line_end = " "
                  End If
               Else

                  ' Concatenating onto Nothing yields just s1, so the first character starts the
                  ' rebuilt string.
                  x_row = Nothing
                  For ile_lin As Integer = 1 To Len(d_line_end)
                     s1 = Mid(d_line_end, ile_lin, 1)
                     If s1 = "`" Then : s1 = ","
                     ElseIf s1 = "~" Then : s1 = " "
                     End If
                     x_row = x_row & s1
                  Next
                  d_line_end = x_row
               End If

               ' On paper white text turns black, and only for Astrolog fonts do yellow and cyan
               ' become orange and navy.
               If (drukuj = True And Color.FromArgb(br1, bg1, bb1) = Color.FromArgb(255, 255, 255)) Or kolor = 0 Then
                  barwa = System.Drawing.Color.Black
               ElseIf drukuj And Left(fontName, 8) = "Astrolog" And br1 = 255 And bg1 = 255 And bb1 = 0 Then
                  barwa = Color.Orange
               ElseIf drukuj And Left(fontName, 8) = "Astrolog" And br1 = 0 And bg1 = 255 And bb1 = 255 Then
                  barwa = Color.Navy
               Else
                  barwa = Color.FromArgb(br1, bg1, bb1)
               End If

               Using czcionka As New Font(fontName, fontSize, fontStyl), pedzel As New SolidBrush(barwa)
                  ' (fnhpos, fnhcsrlin) is the top-left point of the text.
                  graph.DrawString(d_line_end, czcionka, pedzel, New PointF(fnhpos, fnhcsrlin))
               End Using
         End Select
         'czyta dopuki nie ma końca pliku
      Loop Until EOF(druknum1)
100:
   End Sub
   ''' <summary>
   ''' Draws 12 short radial strokes at 30-degree steps, offset by xd, between the kaa1 and kaa2
   ''' values around the centre (m0, n0).
   ''' </summary>
   Public Sub krechy(ByVal graph As Graphics)
      For aa As Integer = 30 To 360 Step 30
         Dim mu1 As Double = m0 + fnx(kaa1, aa + xd)
         Dim nu1 As Double = n0 + fny(kaa1, aa + xd)
         Dim mu2 As Double = m0 + fnx(kaa2, aa + xd)
         Dim nu2 As Double = n0 + fny(kaa2, aa + xd)
         ' Each stroke joins the two points computed from kaa1 and kaa2 at the same angle aa + xd;
         ' the final step aa = 360 draws the 0-degree stroke.
         Call Proced.hline(mu1, nu1, mu2, nu2, graph)
      Next
   End Sub
End Module
