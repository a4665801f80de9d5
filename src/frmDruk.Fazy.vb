Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class frmDruk
    Inherits System.Windows.Forms.Form

    ' Fonts of the print routines: fonN is Arial N pt (fon6 to fon16), fon7N and fon8N Arial Narrow,
    ' fon27B Arial 7 bold, fon4N and fon5N the symbol fonts Astrolog4 and Astrolog5 (N 0 and 1 stand
    ' for 10 and 11 pt), fon6N Arial Narrow and fon7N bold Arial of the same sizes.
    Private fon7N, fon8N, fon14, fon27B, fon58, fon70 As Font
    Private szer As Single
    Private prostokat As Rectangle

    Sub New()
        InitializeComponent()
        fon6 = New Font("Arial", 6) : fon7 = New Font("Arial", 7) : fon8 = New Font("Arial", 8) : fon9 = New Font("Arial", 9)
        fon10 = New Font("Arial", 10) : fon11 = New Font("Arial", 11) : fon12 = New Font("Arial", 12)
        fon14 = New Font("Arial", 14) : fon16 = New Font("Arial", 16)
        fon7N = New Font("Arial Narrow", 7) : fon8N = New Font("Arial Narrow", 8) : fon27B = New Font("Arial", 7, FontStyle.Bold)
        fon40 = New Font("Astrolog4", 10) : fon41 = New Font("Astrolog4", 11) : fon46 = New Font("Astrolog4", 6)
        fon47 = New Font("Astrolog4", 7) : fon48 = New Font("Astrolog4", 8) : fon49 = New Font("Astrolog4", 9)
        fon58 = New Font("Astrolog5", 8) : fon60 = New Font("Arial Narrow", 10) : fon67 = New Font("Arial Narrow", 7)
        fon70 = New Font("Arial", 10, FontStyle.Bold) : fon71 = New Font("Arial", 11, FontStyle.Bold) : fon76 = New Font("Arial", 6, FontStyle.Bold)
        fon77 = New Font("Arial", 7, FontStyle.Bold) : fon78 = New Font("Arial", 8, FontStyle.Bold) : fon79 = New Font("Arial", 9, FontStyle.Bold)
        strings = New StringFormat : strings1 = New StringFormat : strings2 = New StringFormat
        strings3 = New StringFormat : strings4 = New StringFormat : strings5 = New StringFormat
        ReDim x(100)
        ReDim kolorek(40)
    End Sub

    ''' <summary>
    ''' Puts the program's logo (Astrolog.ico beside the program) and its name at the page point
    ''' (px, py), as wstawLogo does on the chart.
    ''' </summary>
    Private Sub drukujLogo(ByVal px As Single, ByVal py As Single, ByVal graph As Graphics)
        Using ikona As New Bitmap(Application.StartupPath & "/Astrolog.ico")
            graph.DrawImage(ikona, px, py, 24, 24)
        End Using
        graph.DrawString("ASTROLOG 5.0", fon7N, Brushes.Black, px + 26, py + 6)
    End Sub

    ''' <summary>
    ''' Prints the yearly table of Moon phases left by Proced.fazy: number, date (zacStr), phase,
    ''' hour and minute and the Moon's position, from zac(0 to 4, 1 to lpzac).
    ''' </summary>
    Private Sub fazy(ByVal graph As Graphics)
        Dim nazwa() As String = {"nów", "I kwadra", "pełnia", "III kwadra"}
        x0 = 60 : y0 = 90 : ramka = 18
        x(0) = x0 : x(1) = x0 + 40 : x(2) = x0 + 250 : x(3) = x0 + 370 : x(4) = x0 + 450 : x(5) = x0 + 600
        drukujLogo(x0, 20, graph)
        graph.DrawString("FAZY KSIĘŻYCA " & yp.ToString, fon12, Brushes.Black, x0 + 130, 24)
        graph.DrawString(mt, fon10, Brushes.Black, x0 + 130, 46)
        Dim naglowek() As String = {"lp", "data", "faza", "czas", "pozycja Księżyca"}
        For k As Short = 0 To 4
            graph.DrawString(naglowek(k), fon9, Brushes.Black, New Rectangle(x(k), y0, x(k + 1) - x(k), ramka), strings)
        Next
        For j As Short = 1 To lpzac
            Dim r As Integer = y0 + ramka * j
            Dim st As Double = zac(0, j) - 360 * Int(zac(0, j) / 360)
            graph.DrawString(j.ToString, fon9, Brushes.Black, New Rectangle(x(0), r, x(1) - x(0), ramka), strings)
            graph.DrawString(zacStr(j), fon9, Brushes.Black, New Rectangle(x(1), r, x(2) - x(1), ramka), strings)
            graph.DrawString(nazwa(CInt(zac(4, j)) Mod 4), fon9, Brushes.Black, New Rectangle(x(2), r, x(3) - x(2), ramka), strings)
            graph.DrawString(Mid(ng, 2 * zac(2, j) + 1, 2) & ":" & Mid(ng, 2 * zac(3, j) + 1, 2), fon9, Brushes.Black, New Rectangle(x(3), r, x(4) - x(3), ramka), strings)
            graph.DrawString(Int(st - 30 * Int(st / 30)).ToString & "° " & Mid(zzod, Int(st / 30) + 1, 1), fon9, Brushes.Black, New Rectangle(x(4), r, x(5) - x(4), ramka), strings)
            graph.DrawLine(Pens.Black, x(0), r, x(5), r)
        Next
        For k As Short = 0 To 5
            graph.DrawLine(Pens.Black, x(k), y0, x(k), y0 + ramka * (lpzac + 1))
        Next
        graph.DrawLine(Pens.Black, x(0), y0 + ramka * (lpzac + 1), x(5), y0 + ramka * (lpzac + 1))
        graph.DrawString(copy, fon7, Brushes.Black, x0, y0 + ramka * (lpzac + 1) + 10)
    End Sub

    ''' <summary>
    ''' Prints the ephemeris of month m of year y: for each day at 0h (sc as set), the positions of
    ''' the Sun to Pluto and the shown Ceres and Eris as degree, sign and minute, as pozycjeTab
    ''' computes them for "planetyTab".
    ''' </summary>
    Private Sub planetyTab(ByVal graph As Graphics)
        Dim yPam As Integer = y, mPam As Integer = m, dPam As Integer = d, gPam As Integer = g, fPam As Integer = f
        Dim kol As Short, st As Double
        x0 = 30 : y0 = 90 : ramka = 18 : y1 = 58
        verdat()
        drukujLogo(x0, 20, graph)
        graph.DrawString("EFEMERYDY PLANETARNE  " & Trim(Mid(miesiac, 11 * m - 10, 11)) & Str(y), fon12, Brushes.Black, x0 + 130, 24)
        graph.DrawString("godzina 0:00 " & IIf(sc = "0", "GMT", "SC " & sc).ToString, fon10, Brushes.Black, x0 + 130, 46)
        graph.DrawString("dzień", fon9, Brushes.Black, New Rectangle(x0, y0, 40, ramka), strings)
        For dzien As Short = 0 To wd
            kol = 0
            If dzien > 0 Then
                y = yPam : m = mPam : d = dzien : g = 0 : f = 0
                datajul() : gdwa() : uni() : pozycjeTab("")
                graph.DrawString(dzien.ToString, fon9, Brushes.Black, New Rectangle(x0, y0 + ramka * dzien, 40, ramka), strings)
            End If
            For k As Short = 1 To 12
                If (k = 6 And Not wysCer) Or (k = 12 And Not wysEri) Then Continue For
                x(kol) = x0 + 40 + y1 * kol
                If dzien = 0 Then
                    graph.DrawString(Mid(pla4, k, 1), fon49, Brushes.Black, New Rectangle(x(kol), y0, y1, ramka), strings)
                ElseIf s(k) < 1000 Then
                    st = s(k) - 360 * Int(s(k) / 360)
                    graph.DrawString(Int(st - 30 * Int(st / 30)).ToString & Mid(zzod, Int(st / 30) + 1, 1) & Mid(ng, 2 * Int(60 * (st - Int(st))) + 1, 2), fon8, Brushes.Black, New Rectangle(x(kol), y0 + ramka * dzien, y1, ramka), strings)
                End If
                kol += 1
            Next
            graph.DrawLine(Pens.Black, x0, y0 + ramka * dzien, x0 + 40 + y1 * kol, y0 + ramka * dzien)
        Next
        graph.DrawRectangle(Pens.Black, x0, y0, 40 + y1 * kol, ramka * (wd + 1))
        graph.DrawString(copy, fon7, Brushes.Black, x0, y0 + ramka * (wd + 1) + 10)
        y = yPam : m = mPam : d = dPam : g = gPam : f = fPam
    End Sub

End Class
