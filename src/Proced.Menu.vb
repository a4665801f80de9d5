' Switches the menu items and toolbar images of frmAstrolog between hidden, shown, disabled and
' enabled, according to module-level state such as horoskop, lw, odkryj, typ and aw. menuHide and
' menuShow set visibility, and menuNie and menuTak set enabled state for largely the same
' controls. All four read the shared module variables at the moment they run, so those variables
' must already describe the current chart. menuTak also reads mnuCiagly's caption, and menuNie
' reads both its caption and its visibility.
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Module Proced
    ''' <summary>
    ''' Sets Visible to False on a fixed list of items. A few items appear twice, which has no extra
    ''' effect. Items that menuShow sets are not all in this list; for example, mnuDruk and mnuObraz
    ''' are left as they were.
    ''' </summary>
    Public Sub menuHide()
        frmAstrolog.mnuKontynuacja.Visible = False
        frmAstrolog.mnuHoroskop.Visible = False
        frmAstrolog.mnuDyspozytorzy.Visible = False
        frmAstrolog.mnuFigury.Visible = False
        frmAstrolog.mnuRektyfikacja.Visible = False
        frmAstrolog.mnuRelokacja.Visible = False
        frmAstrolog.mnuDerywacja.Visible = False
        frmAstrolog.mnuStopnie.Visible = False
        frmAstrolog.mnuInterpretuj.Visible = False
        frmAstrolog.mnuNowy.Visible = False
        frmAstrolog.mnuMenu.Visible = False
        frmAstrolog.mnuKrok.Visible = False
        frmAstrolog.mnuZmiana.Visible = False
        frmAstrolog.mnuCiagly.Visible = False
        frmAstrolog.mnuNastepny.Visible = False
        frmAstrolog.mnuPoprzedni.Visible = False
        frmAstrolog.mnuInnyAspekt.Visible = False
        frmAstrolog.mnuDoradixu.Visible = False
        frmAstrolog.mnuWektor.Visible = False
        frmAstrolog.mnuZegAsp.Visible = False
        frmAstrolog.mnuZmianaMiasta.Visible = False
        frmAstrolog.mnuMidpunktySort.Visible = False
        frmAstrolog.mnuCzas.Visible = False
        frmAstrolog.mnuPowrot.Visible = False
        frmAstrolog.mnuMapKol.Visible = False
        frmAstrolog.mnuMapy.Visible = False
        frmAstrolog.mnuAnaliza.Visible = False
        frmAstrolog.mnuMidpunktyKolka.Visible = False
        frmAstrolog.mnuAspekty.Visible = False
        frmAstrolog.mnuZegAsp.Visible = False
        frmAstrolog.mnuOrbity.Visible = False
        frmAstrolog.mnuMundo.Visible = False
        frmAstrolog.mnuZmianaMiasta.Visible = False
        frmAstrolog.mnuWyborPlanet.Visible = False
        frmAstrolog.mnuWyborAspektow.Visible = False
        frmAstrolog.mnuMidpunktySort.Visible = False
        frmAstrolog.mnuMidpunktyKolka.Visible = False
        frmAstrolog.imgLupa.Visible = False
        frmAstrolog.imgZodiak.Visible = False
        frmAstrolog.mnuZamienOsoby.Visible = False
        frmAstrolog.mnuZegarAuto.Visible = False
    End Sub

    ''' <summary>
    ''' Disables items. For the mode-specific menus, the lw tests take priority: an lw of "v" or "h"
    ''' means the horoskop checks further down are never reached.
    ''' </summary>
    Public Sub menuNie()
        ' Kolejność jak w menu aplikacji

        frmAstrolog.imgDruk.Enabled = False
        frmAstrolog.mnuDruk.Enabled = False
        frmAstrolog.imgPDF.Enabled = False
        frmAstrolog.mnuKopia.Enabled = False
        frmAstrolog.mnuObraz.Enabled = False
        frmAstrolog.mnuZegAsp.Enabled = False
        frmAstrolog.mnuMenu.Enabled = False
        frmAstrolog.mnuDerywacja.Enabled = False
        frmAstrolog.mnuDyspozytorzy.Enabled = False
        frmAstrolog.mnuFigury.Enabled = False
        frmAstrolog.mnuNowy.Enabled = False
        frmAstrolog.mnuHoroskop.Enabled = False
        frmAstrolog.mnuRektyfikacja.Enabled = False
        frmAstrolog.mnuRelokacja.Enabled = False
        frmAstrolog.mnuInterpretuj.Enabled = False
        frmAstrolog.mnuStopnie.Enabled = False
        frmAstrolog.mnuKontynuacja.Enabled = False
        frmAstrolog.mnuDoradixu.Enabled = False
        frmAstrolog.mnuAspekty.Enabled = False
        frmAstrolog.mnuKrok.Enabled = False
        frmAstrolog.mnuZmiana.Enabled = False
        ' mnuCiagly stays enabled only while it is visible and its caption reads "Zatrzymaj", so a
        ' running continuous mode can still be stopped.
        frmAstrolog.mnuCiagly.Enabled = frmAstrolog.mnuCiagly.Visible And frmAstrolog.mnuCiagly.Text = "Zatrzymaj"
        frmAstrolog.mnuNastepny.Enabled = False
        frmAstrolog.mnuPoprzedni.Enabled = False
        frmAstrolog.mnuInnyAspekt.Enabled = False
        If lw = "v" Then
            frmAstrolog.mnuAnaliza.Enabled = False
            frmAstrolog.mnuMapKol.Enabled = False
            frmAstrolog.mnuMapy.Enabled = False
        ElseIf lw = "h" Then
            frmAstrolog.mnuMidpunktyKolka.Enabled = False
        ElseIf horoskop = "dyrekPry" Then
            frmAstrolog.mnuWektor.Enabled = False
        ElseIf horoskop = "sfera" Then
            frmAstrolog.mnuOrbity.Enabled = False
        End If
        frmAstrolog.mnuPowrot.Enabled = False
        frmAstrolog.mnuZmianaMiasta.Enabled = False
        frmAstrolog.mnuWyborAspektow.Enabled = False
        frmAstrolog.mnuWyborPlanet.Enabled = False

        frmAstrolog.imgLupa.Enabled = False
        frmAstrolog.imgZodiak.Enabled = False

        frmAstrolog.mnuPowrot.Enabled = False
        frmAstrolog.mnuMundo.Enabled = False
    End Sub

    ''' <summary>
    ''' Makes the menu bar visible and sets the visibility of the print, export and chart-dependent
    ''' items from the current horoskop, lw and odkryj.
    ''' </summary>
    Public Sub menuShow()
        frmAstrolog.menuForm.Visible = True
        ' In the "taniec" view, the printing, PDF and copy items are hidden.
        frmAstrolog.imgDruk.Visible = horoskop <> "taniec"
        frmAstrolog.mnuDruk.Visible = horoskop <> "taniec"
        frmAstrolog.imgPDF.Visible = horoskop <> "taniec"
        frmAstrolog.mnuKopia.Visible = horoskop <> "taniec"
        frmAstrolog.mnuObraz.Visible = True
        ' The "New" item is hidden for specific modes. For example, lw = "f" with aw = "7" hides
        ' it, and so does horoskop = "biorytmy" whatever lw is.
        frmAstrolog.mnuNowy.Visible = Not (lw = "z" Or LCase(odkryj) = "elekcja" Or (lw = "f" And (aw = "6" Or aw = "7" Or aw = "10")) Or horoskop = "zacma" Or horoskop = "fazy" Or horoskop = "biodynamika" Or horoskop = "sfera" Or horoskop = "taniec" Or horoskop = "biorytmy")
        frmAstrolog.mnuMenu.Visible = True
        ' And binds tighter than Or. The magnifier is therefore shown if horoskop is "doradixu" or
        ' "elekcja" regardless of anything else. Otherwise it needs all of the following: typ
        ' below 3, tabele = 0, an empty odkryj, and none of the excluded lw or horoskop values.
        ' The lw = "z" exclusion applies only together with rektzeg and odkryj = "2zegary".
        frmAstrolog.imgLupa.Visible = horoskop = "doradixu" Or typ < 3 And tabele = 0 And Not (lw = "z" And rektzeg And odkryj = "2zegary" Or lw = "v" Or lw = "@" Or lw = "m" Or lw = "e" Or lw = "h" Or lw = "g" Or lw = "q" Or horoskop = "wedyjska" Or horoskop = "krysztaly" Or Left(horoskop, 9) = "kalendarz" Or Left(horoskop, 6) = "figury" Or horoskop = "wieleplanet" Or horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne" Or horoskop = "dyrekMid") And odkryj = "" Or horoskop = "elekcja"
        frmAstrolog.mnuUstawWed.Visible = horoskop = "wedyjska"
    End Sub

    ''' <summary>
    ''' Re-enables items. Most become True unconditionally, while the rest depend on the chart type,
    ''' the mode and the screen size.
    ''' </summary>
    Public Sub menuTak()
        ' While continuous mode runs (caption "Zatrzymaj"), printing, PDF, copy and image export
        ' stay disabled.
        frmAstrolog.imgDruk.Enabled = frmAstrolog.mnuCiagly.Text <> "Zatrzymaj"
        frmAstrolog.mnuDruk.Enabled = frmAstrolog.mnuCiagly.Text <> "Zatrzymaj"
        frmAstrolog.imgPDF.Enabled = frmAstrolog.mnuCiagly.Text <> "Zatrzymaj"
        ' Copying additionally requires kopia to be below 256.
        frmAstrolog.mnuKopia.Enabled = frmAstrolog.mnuCiagly.Text <> "Zatrzymaj" And kopia < 256
        frmAstrolog.mnuObraz.Enabled = frmAstrolog.mnuCiagly.Text <> "Zatrzymaj"
        frmAstrolog.mnuMenu.Enabled = True
        frmAstrolog.mnuHoroskop.Enabled = True
        frmAstrolog.mnuDerywacja.Enabled = True
        frmAstrolog.mnuDyspozytorzy.Enabled = True
        frmAstrolog.mnuFigury.Enabled = True
        frmAstrolog.mnuNowy.Enabled = True
        frmAstrolog.mnuRektyfikacja.Enabled = True
        frmAstrolog.mnuRelokacja.Enabled = True
        ' Interpretation is enabled only when the birth data matches one of three fixed date, time
        ' and place combinations. For typ 3, both chart A and chart B must each match one of them.
        ' For typ above 3, it is always off.
        If typ < 3 Then
            frmAstrolog.mnuInterpretuj.Enabled = (yyA = 1982 And mmA = 9 And ddA = 27 And ggA = 12 And ffA = 12 And mtA = "Wrocław") Or (yyA = 1987 And mmA = 3 And ddA = 12 And ggA = 7 And ffA = 23 And mtA = "Warszawa") Or (yyA = 1985 And mmA = 12 And ddA = 3 And ggA = 3 And ffA = 41 And mtA = "Kraków")
        ElseIf typ = 3 Then
            frmAstrolog.mnuInterpretuj.Enabled = ((yyA = 1982 And mmA = 9 And ddA = 27 And ggA = 12 And ffA = 12 And mtA = "Wrocław") Or (yyA = 1987 And mmA = 3 And ddA = 12 And ggA = 7 And ffA = 23 And mtA = "Warszawa") Or (yyA = 1985 And mmA = 12 And ddA = 3 And ggA = 3 And ffA = 41 And mtA = "Kraków")) And ((yyB = 1982 And mmB = 9 And ddB = 27 And ggB = 12 And ffB = 12 And mtB = "Wrocław") Or (yyB = 1987 And mmB = 3 And ddB = 12 And ggB = 7 And ffB = 23 And mtB = "Warszawa") Or (yyB = 1985 And mmB = 12 And ddB = 3 And ggB = 3 And ffB = 41 And mtB = "Kraków"))
        Else
            frmAstrolog.mnuInterpretuj.Enabled = False
        End If
        frmAstrolog.mnuStopnie.Enabled = True
        frmAstrolog.mnuKontynuacja.Enabled = True
        ' The magnifier is usable only in a Normal window, not when the window is maximized or
        ' minimized.
        frmAstrolog.imgLupa.Enabled = frmAstrolog.WindowState = windows.forms.FormWindowState.Normal
        frmAstrolog.mnuDoradixu.Enabled = True
        frmAstrolog.mnuAspekty.Enabled = True
        frmAstrolog.mnuKrok.Enabled = True
        frmAstrolog.mnuZmiana.Enabled = True
        frmAstrolog.mnuCiagly.Enabled = True
        frmAstrolog.mnuNastepny.Enabled = True
        frmAstrolog.mnuPoprzedni.Enabled = True
        ' The "other aspect" item is enabled when horoskop starts with "szukAsp" (7 characters) or
        ' when lw = "f" with aw "4" or "5".
        frmAstrolog.mnuInnyAspekt.Enabled = Left(horoskop, 7) = "szukAsp" Or (lw = "f" And (aw = "4" Or aw = "5"))
        If lw = "v" Then
            frmAstrolog.mnuAnaliza.Enabled = True
            frmAstrolog.mnuMapKol.Enabled = True
            frmAstrolog.mnuMapy.Enabled = True
        ElseIf lw = "h" Then
            ' In harmonic view, the midpoint-circles item is disabled only when odkryj = "kółka"
            ' and horoskop = "harmon".
            frmAstrolog.mnuMidpunktyKolka.Enabled = Not (odkryj = "kółka" And horoskop = "harmon")
        ElseIf horoskop = "dyrekPry" Then
            frmAstrolog.mnuWektor.Enabled = True
        ElseIf horoskop = "sfera" Then
            frmAstrolog.mnuOrbity.Enabled = True
        End If
        frmAstrolog.mnuPowrot.Enabled = True
        frmAstrolog.mnuZmianaMiasta.Enabled = True
        frmAstrolog.mnuMidpunktySort.Enabled = True
        ' For every lw other than "h", midpoint circles are enabled here. For "h", the value set
        ' above is kept.
        If lw <> "h" Then frmAstrolog.mnuMidpunktyKolka.Enabled = True
        ' The aspect clock needs enough pixels along the active orientation: (orient And pixX >=
        ' 1280) Or (Not orient And pixY >= 1000). For example, orient False with pixY = 1080
        ' enables it.
        frmAstrolog.mnuZegAsp.Enabled = orient And pixX >= 1280 Or Not orient And pixY >= 1000
        ' The two-clocks item is offered only in "zegar" with rektzeg set, and not once odkryj is
        ' already "2zegary".
        frmAstrolog.mnuDwazegary.Enabled = horoskop = "zegar" And rektzeg And odkryj <> "2zegary"
        frmAstrolog.mnuWyborAspektow.Enabled = True
        frmAstrolog.mnuWyborPlanet.Enabled = True

        If horoskop = "horarna" Then frmAstrolog.mnuAspekty.Enabled = True
        ' imgZodiak is enabled only here, for "radix" with an empty odkryj and iDruk(23) above
        ' zero. menuNie disables it otherwise.
        If horoskop = "radix" And odkryj = "" And iDruk(23) > 0 Then frmAstrolog.imgZodiak.Enabled = True
        ' mnuMundo is enabled only for "ingresy", while menuNie always disables it.
        If horoskop = "ingresy" Then frmAstrolog.mnuMundo.Enabled = True
    End Sub

End Module
