' Event handlers for the planet-selection part of frmPlanety keep options, checkboxes and frame
' captions gold while checked or enabled and in wybraneTlo_tekst otherwise, and pass the user's
' choices into form-wide state such as kw, pkw, pw, pew and pewu. Every planet checkbox handler
' recolours its box and then calls obliczPW. Most of them first call SprawdzCykl when grafik is
' True or SprawdzOkres when it is False, and add UstawLinie for a graphical transit chart (lw "t"
' with optPlanetyWybranedoRadix checked). Layout and chart-type options call UstawFramki, and the
' period options call SprawdzDaty before SprawdzOkres. Frame EnabledChanged handlers reapply the
' highlighting when other code enables or disables a frame, and cmdZaznacz checks the eligible
' planets in one pass, which raises the per-planet handlers as it goes.
Option Strict Off
Option Explicit On
Partial Public Class frmPlanety
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the yearly cycle option is checked and when it is cleared. For a graphical transit
    ''' chart with selected planets set against the radix, it also decides whether aspect lines may
    ''' be drawn.
    ''' </summary>
    Private Sub optRoczny_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRoczny.CheckedChanged
        ' Not binds tighter than And, and And binds tighter than Or, so this reads (Not pewu(2))
        ' And (pw = 1 Or (radix planets off And radix houses on)). pewu(2) is the flag cmdZaznacz
        ' sets for chkPlaneta1, because it stores box n at n + 1. For example, pw = 1 with pewu(2)
        ' False enables the lines, and pewu(2) True disables them whatever else holds.
        If lw = "t" And optPlanetyWybranedoRadix.Checked Then chkLinieAspektów.Enabled = Not pewu(2) And (pw = 1 Or chkPlanetyRadix.Checked = False And chkDomyRadix.Checked = True)
        ' fraOkres is enabled both when this option is checked and when it is cleared, and
        ' SprawdzDaty runs in either case.
        fraOkres.Enabled = True
        If optRoczny.Checked = True Then optRoczny.ForeColor = Color.Gold Else optRoczny.ForeColor = wybraneTlo_tekst
        SprawdzDaty()
    End Sub

    ''' <summary>
    ''' Checks every planet box that is currently enabled and records the selection in pewu, pw and
    ''' pew. It then reruns the cycle or period check for the new selection.
    ''' </summary>
    Private Sub cmdZaznacz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZaznacz.Click
        Dim n As Integer
        ' The local array is indexed 0 to 16 to match the checkbox suffixes, so the loop below can
        ' address the boxes by number.
        Dim Planeta(16) As CheckBox
        Planeta(0) = chkPlaneta0
        Planeta(1) = chkPlaneta1
        Planeta(2) = chkPlaneta2
        Planeta(3) = chkPlaneta3
        Planeta(4) = chkPlaneta4
        Planeta(5) = chkPlaneta5
        Planeta(6) = chkPlaneta6
        Planeta(7) = chkPlaneta7
        Planeta(8) = chkPlaneta8
        Planeta(9) = chkPlaneta9
        Planeta(10) = chkPlaneta10
        Planeta(11) = chkPlaneta11
        Planeta(12) = chkPlaneta12
        Planeta(13) = chkPlaneta13
        Planeta(14) = chkPlaneta14
        Planeta(15) = chkPlaneta15
        Planeta(16) = chkPlaneta16
        ' pw and pew restart at zero here, but this loop only ever sets pewu entries to True, so
        ' the flags of boxes it skips keep their earlier values.
        pw = 0 : pew = 0
        ' With Option Strict Off, a Boolean used in arithmetic counts True as -1 and False as 0.
        ' When lw is "o" and aw is "2", the bound is 16 + 9 * -1 = 7, so only boxes 0 to 7 are
        ' visited; otherwise it is 16 + 0 = 16 and all seventeen are visited.
        For n = 0 To 16 + 9 * (lw = "o" And aw = "2")
            ' Box 1 is skipped whenever bezdomA is "t". A disabled box is also skipped, so it is
            ' neither checked nor counted.
            If ((n <> 1) Or (bezdomA <> "t")) And Planeta(n).Enabled = True Then
                ' Setting Checked raises the box's CheckedChanged handler when the state actually
                ' changes. The per-planet handlers, including the period switching of chkPlaneta1,
                ' therefore run here, before pewu, pw and pew are updated for this box.
                Planeta(n).Checked = True
                pewu(n + 1) = True
                pw = pw + 1
                ' pew ends one above the highest index checked in this pass (for example, 8 when
                ' the loop stops at box 7), and pw ends as the number of boxes this pass checked.
                pew = n + 1
            End If
        Next n
        If chkPlanetoidy.Enabled = True Then chkPlanetoidy.Checked = True
        ' grafik picks the follow-up check: the cycle check for graphical output, or the period
        ' check otherwise. Each planet handler makes the same choice.
        If grafik = True Then SprawdzCykl() Else SprawdzOkres()
        ' After a bulk selection, aspect lines are switched off whenever the graphical
        ' presentation frame is enabled.
        If fraPrezentacjaGraficzna.Enabled = True Then chkLinieAspektów.Checked = False
    End Sub


    ''' <summary>
    ''' Only the option becoming checked does any work, and it recolours both siblings itself, so
    ''' the call for the option being cleared changes nothing. optDowolny and optKalendarzowy follow
    ''' the same scheme.
    ''' </summary>
    Private Sub optOkreslony_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOkreslony.CheckedChanged
        If optOkreslony.Checked = True Then
            optOkreslony.ForeColor = Color.Gold
            optKalendarzowy.ForeColor = wybraneTlo_tekst
            optDowolny.ForeColor = wybraneTlo_tekst
            SprawdzDaty()
            SprawdzOkres()
        End If
    End Sub

    Private Sub optDowolny_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDowolny.CheckedChanged
        If optDowolny.Checked = True Then
            optDowolny.ForeColor = Color.Gold
            optKalendarzowy.ForeColor = wybraneTlo_tekst
            optOkreslony.ForeColor = wybraneTlo_tekst
            SprawdzDaty()
            SprawdzOkres()
        End If
    End Sub


    ''' <summary>
    ''' Shared planet-box sequence: recolour, then validate against the cycle (graphical) or the
    ''' period (tabular). Aspect lines are refreshed only for a graphical transit chart with
    ''' selected planets set against the radix, and obliczPW runs last on every path.
    ''' </summary>
    Private Sub chkPlaneta0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta0.CheckedChanged
        If chkPlaneta0.Checked = True Then chkPlaneta0.ForeColor = Color.Gold Else chkPlaneta0.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    ''' <summary>
    ''' kw is written whether this option was checked or cleared, so after a switch between layouts
    ''' kw holds the value from whichever handler ran last. The codes are 1 for this layout, 3 for
    ''' optMinutowa and 2 for optKolumnowa.
    ''' </summary>
    Private Sub optWierszowa_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWierszowa.CheckedChanged
        kw = 1
        ' In a single-line If, every statement between Then and Else runs only when checked. In
        ' this layout chkAspektDomy, chkOrb and chkOpisy are drawn plain even when checked, and
        ' only the column handler colours them by their own state.
        If optWierszowa.Checked = True Then optWierszowa.Enabled = True : optWierszowa.ForeColor = Color.Gold : optMinutowa.ForeColor = wybraneTlo_tekst : optKolumnowa.ForeColor = wybraneTlo_tekst : chkAspektDomy.ForeColor = wybraneTlo_tekst : chkOrb.ForeColor = wybraneTlo_tekst : chkOpisy.ForeColor = wybraneTlo_tekst Else optWierszowa.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub

    ''' <summary>
    ''' Mirrors the row-layout handler with kw = 3, and it also draws the same three checkboxes
    ''' plain.
    ''' </summary>
    Private Sub optMinutowa_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMinutowa.CheckedChanged
        kw = 3
        If optMinutowa.Checked = True Then optMinutowa.Enabled = True : optMinutowa.ForeColor = Color.Gold : optWierszowa.ForeColor = wybraneTlo_tekst : optKolumnowa.ForeColor = wybraneTlo_tekst : chkAspektDomy.ForeColor = wybraneTlo_tekst : chkOrb.ForeColor = wybraneTlo_tekst : chkOpisy.ForeColor = wybraneTlo_tekst Else optMinutowa.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub


    ''' <summary>
    ''' kw = 2. This is the only layout handler that highlights chkAspektDomy, chkOrb and chkOpisy
    ''' according to their Checked state.
    ''' </summary>
    Private Sub optKolumnowa_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optKolumnowa.CheckedChanged
        kw = 2
        If optKolumnowa.Checked = True Then optKolumnowa.ForeColor = Color.Gold Else optKolumnowa.ForeColor = wybraneTlo_tekst
        If chkAspektDomy.Checked = True Then chkAspektDomy.ForeColor = Color.Gold Else chkAspektDomy.ForeColor = wybraneTlo_tekst
        If chkOrb.Checked = True Then chkOrb.ForeColor = Color.Gold Else chkOrb.ForeColor = wybraneTlo_tekst
        If chkOpisy.Checked = True Then chkOpisy.ForeColor = Color.Gold Else chkOpisy.ForeColor = wybraneTlo_tekst
        UstawFramki()

    End Sub


    ''' <summary>
    ''' Besides the usual planet-box work, checking box 1 in tabular mode forces a day period: row
    ''' layout and year are disabled, and minute layout replaces row layout if row was selected.
    ''' </summary>
    Private Sub chkPlaneta1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta1.CheckedChanged
        If chkPlaneta1.Checked = True Then
            chkPlaneta1.ForeColor = Color.Gold
            ' And binds before Or, so the excluded cases are lw "j" with horoskop other than
            ' "tranzOkresDyr", and any lw "o". When grafik is True, no period switching happens
            ' here.
            If Not grafik And Not (lw = "j" And horoskop <> "tranzOkresDyr" Or lw = "o") Then
                ' Row layout is disabled before minute layout is chosen. If optWierszowa was
                ' checked, it stays checked until the minute option replaces it a few steps later.
                optWierszowa.Enabled = False
                optDzień.Checked = True
                optDzień.Enabled = True
                optMiesiąc.Enabled = True
                optRok.Enabled = False
                optRok.Checked = False
                optMinutowa.Enabled = True
                If optWierszowa.Checked = True Then optMinutowa.Checked = True
            End If
        Else
            ' Clearing box 1 in tabular mode undoes the restriction without testing lw or
            ' horoskop: row layout and year are re-enabled, month becomes the period, and the day
            ' option is cleared and then disabled.
            chkPlaneta1.ForeColor = wybraneTlo_tekst
            If Not grafik Then
                optWierszowa.Enabled = True
                optMiesiąc.Enabled = True
                optRok.Enabled = True
                optDzień.Checked = False
                optMiesiąc.Checked = True
                optDzień.Enabled = False
            End If
        End If
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta2.CheckedChanged
        If chkPlaneta2.Checked = True Then chkPlaneta2.ForeColor = Color.Gold Else chkPlaneta2.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta3.CheckedChanged
        If chkPlaneta3.Checked = True Then chkPlaneta3.ForeColor = Color.Gold Else chkPlaneta3.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub


    ''' <summary>
    ''' Recolours the three layout options whenever the tabular frame changes its enabled state. The
    ''' colour follows only Checked, not the frame's new Enabled value, and nothing changes if none
    ''' is checked.
    ''' </summary>
    Private Sub fraPrezentacjaTabelaryczna_EnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraPrezentacjaTabelaryczna.EnabledChanged
        If optWierszowa.Checked Then
            optWierszowa.ForeColor = Color.Gold
            optMinutowa.ForeColor = wybraneTlo_tekst
            optKolumnowa.ForeColor = wybraneTlo_tekst
        ElseIf optMinutowa.Checked Then
            optMinutowa.ForeColor = Color.Gold
            optWierszowa.ForeColor = wybraneTlo_tekst
            optKolumnowa.ForeColor = wybraneTlo_tekst
        ElseIf optKolumnowa.Checked Then
            optKolumnowa.ForeColor = Color.Gold
            optMinutowa.ForeColor = wybraneTlo_tekst
            optWierszowa.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    Private Sub optKalendarzowy_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optKalendarzowy.CheckedChanged
        If optKalendarzowy.Checked = True Then
            optKalendarzowy.ForeColor = Color.Gold
            optOkreslony.ForeColor = wybraneTlo_tekst
            optDowolny.ForeColor = wybraneTlo_tekst
            SprawdzDaty()
            SprawdzOkres()
        End If
    End Sub


    ''' <summary>
    ''' Uses the same scheme for the three period kinds: the checked one turns gold and the other
    ''' two turn plain, whether the frame was enabled or disabled.
    ''' </summary>
    Private Sub fraOkresCzasu_EnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraOkresCzasu.EnabledChanged
        If optKalendarzowy.Checked Then
            optKalendarzowy.ForeColor = Color.Gold
            optOkreslony.ForeColor = wybraneTlo_tekst
            optDowolny.ForeColor = wybraneTlo_tekst
        ElseIf optOkreslony.Checked Then
            optOkreslony.ForeColor = Color.Gold
            optKalendarzowy.ForeColor = wybraneTlo_tekst
            optDowolny.ForeColor = wybraneTlo_tekst
        ElseIf optDowolny.Checked Then
            optDowolny.ForeColor = Color.Gold
            optKalendarzowy.ForeColor = wybraneTlo_tekst
            optOkreslony.ForeColor = wybraneTlo_tekst
        End If
    End Sub


    ''' <summary>
    ''' chkOpisy only recolours itself, whereas chkOrb and chkAspektDomy also call UstawFramki.
    ''' </summary>
    Private Sub chkOpisy_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOpisy.CheckedChanged
        If chkOpisy.Checked = True Then chkOpisy.ForeColor = Color.Gold Else chkOpisy.ForeColor = wybraneTlo_tekst
    End Sub


    Private Sub chkOrb_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOrb.CheckedChanged
        If chkOrb.Checked = True Then chkOrb.ForeColor = Color.Gold Else chkOrb.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub


    Private Sub chkAspektDomy_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAspektDomy.CheckedChanged
        If chkAspektDomy.Checked = True Then chkAspektDomy.ForeColor = Color.Gold Else chkAspektDomy.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub


    Private Sub fraAspektyTabelaryczne_EnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraAspektyTabelaryczne.EnabledChanged
        ' In a single-line If, all statements after Else belong to Else. chkKwadrat is therefore
        ' reset only when the frame is disabled; on enabling, it keeps its previous colour and
        ' only the frame caption turns gold.
        If fraAspektyTabelaryczne.Enabled = True Then fraAspektyTabelaryczne.ForeColor = Color.Gold Else fraAspektyTabelaryczne.ForeColor = wybraneTlo_tekst : chkKwadrat.ForeColor = wybraneTlo_tekst
    End Sub


    Private Sub chkKwadrat_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkKwadrat.CheckedChanged
        If chkKwadrat.Checked = True Then chkKwadrat.ForeColor = Color.Gold Else chkKwadrat.ForeColor = wybraneTlo_tekst
        ' Checked converts to -1 for True and 0 for False here, so the expression gives 1 + 0.5 *
        ' -1 = 0.5 when checked and 1 + 0 = 1 when cleared, and that value is assigned to pkw.
        pkw = 1 + 0.5 * chkKwadrat.Checked

    End Sub


    ''' <summary>
    ''' When the frame is enabled, exactly one of month and year is drawn gold: month if it is
    ''' checked, otherwise year, even if year is not checked.
    ''' </summary>
    Private Sub fraCyklOkres_EnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraCyklOkres.EnabledChanged
        If fraCyklOkres.Enabled = True Then
            fraCyklOkres.ForeColor = Color.Gold
            If optMiesiąc.Checked Then optMiesiąc.ForeColor = Color.Gold : optRok.ForeColor = wybraneTlo_tekst Else optRok.ForeColor = Color.Gold : optMiesiąc.ForeColor = wybraneTlo_tekst
        Else
            fraCyklOkres.ForeColor = wybraneTlo_tekst
            optRok.ForeColor = wybraneTlo_tekst
            optMiesiąc.ForeColor = wybraneTlo_tekst
        End If
    End Sub

    ''' <summary>
    ''' A box is gold only when the frame is enabled and the box is checked, so disabling the frame
    ''' turns all seventeen plain regardless of their state.
    ''' </summary>
    Private Sub fraPlanetyWybrane_EnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraPlanetyWybrane.EnabledChanged
        If fraPlanetyWybrane.Enabled = True And chkPlaneta0.Checked = True Then chkPlaneta0.ForeColor = Color.Gold Else chkPlaneta0.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta1.Checked = True Then chkPlaneta1.ForeColor = Color.Gold Else chkPlaneta1.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta2.Checked = True Then chkPlaneta2.ForeColor = Color.Gold Else chkPlaneta2.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta3.Checked = True Then chkPlaneta3.ForeColor = Color.Gold Else chkPlaneta3.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta4.Checked = True Then chkPlaneta4.ForeColor = Color.Gold Else chkPlaneta4.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta5.Checked = True Then chkPlaneta5.ForeColor = Color.Gold Else chkPlaneta5.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta6.Checked = True Then chkPlaneta6.ForeColor = Color.Gold Else chkPlaneta6.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta7.Checked = True Then chkPlaneta7.ForeColor = Color.Gold Else chkPlaneta7.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta8.Checked = True Then chkPlaneta8.ForeColor = Color.Gold Else chkPlaneta8.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta9.Checked = True Then chkPlaneta9.ForeColor = Color.Gold Else chkPlaneta9.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta10.Checked = True Then chkPlaneta10.ForeColor = Color.Gold Else chkPlaneta10.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta11.Checked = True Then chkPlaneta11.ForeColor = Color.Gold Else chkPlaneta11.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta12.Checked = True Then chkPlaneta12.ForeColor = Color.Gold Else chkPlaneta12.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta13.Checked = True Then chkPlaneta13.ForeColor = Color.Gold Else chkPlaneta13.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta14.Checked = True Then chkPlaneta14.ForeColor = Color.Gold Else chkPlaneta14.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta15.Checked = True Then chkPlaneta15.ForeColor = Color.Gold Else chkPlaneta15.ForeColor = wybraneTlo_tekst
        If fraPlanetyWybrane.Enabled = True And chkPlaneta16.Checked = True Then chkPlaneta16.ForeColor = Color.Gold Else chkPlaneta16.ForeColor = wybraneTlo_tekst
    End Sub


    ''' <summary>
    ''' Boxes 12 and 13 only recolour and call obliczPW. They run none of SprawdzCykl, SprawdzOkres
    ''' or UstawLinie.
    ''' </summary>
    Private Sub chkPlaneta12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta12.CheckedChanged
        If chkPlaneta12.Checked = True Then chkPlaneta12.ForeColor = Color.Gold Else chkPlaneta12.ForeColor = wybraneTlo_tekst
        obliczPW()
    End Sub

    Private Sub chkPlaneta13_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta13.CheckedChanged
        If chkPlaneta13.Checked = True Then chkPlaneta13.ForeColor = Color.Gold Else chkPlaneta13.ForeColor = wybraneTlo_tekst
        obliczPW()
    End Sub

    ''' <summary>
    ''' Same sequence as the other planet boxes; the multi-line If has the same effect as their
    ''' single-line form.
    ''' </summary>
    Private Sub chkPlaneta4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta4.CheckedChanged
        If chkPlaneta4.Checked = True Then
            chkPlaneta4.ForeColor = Color.Gold
        Else
            chkPlaneta4.ForeColor = wybraneTlo_tekst
        End If
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta5.CheckedChanged
        If chkPlaneta5.Checked = True Then chkPlaneta5.ForeColor = Color.Gold Else chkPlaneta5.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta6.CheckedChanged
        If chkPlaneta6.Checked = True Then chkPlaneta6.ForeColor = Color.Gold Else chkPlaneta6.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta7.CheckedChanged
        If chkPlaneta7.Checked = True Then chkPlaneta7.ForeColor = Color.Gold Else chkPlaneta7.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta8.CheckedChanged
        If chkPlaneta8.Checked = True Then chkPlaneta8.ForeColor = Color.Gold Else chkPlaneta8.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta9.CheckedChanged
        If chkPlaneta9.Checked = True Then chkPlaneta9.ForeColor = Color.Gold Else chkPlaneta9.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta10.CheckedChanged
        If chkPlaneta10.Checked = True Then chkPlaneta10.ForeColor = Color.Gold Else chkPlaneta10.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta11.CheckedChanged
        If chkPlaneta11.Checked = True Then chkPlaneta11.ForeColor = Color.Gold Else chkPlaneta11.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta14_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta14.CheckedChanged
        If chkPlaneta14.Checked = True Then chkPlaneta14.ForeColor = Color.Gold Else chkPlaneta14.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    Private Sub chkPlaneta15_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta15.CheckedChanged
        If chkPlaneta15.Checked = True Then chkPlaneta15.ForeColor = Color.Gold Else chkPlaneta15.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub


    ''' <summary>
    ''' Last of the planet boxes that follow the shared sequence; like the others, it calls obliczPW
    ''' after validation.
    ''' </summary>
    Private Sub chkPlaneta16_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlaneta16.CheckedChanged
        If chkPlaneta16.Checked = True Then chkPlaneta16.ForeColor = Color.Gold Else chkPlaneta16.ForeColor = wybraneTlo_tekst
        If grafik = True Then
            SprawdzCykl()
            If lw = "t" And optPlanetyWybranedoRadix.Checked Then UstawLinie()
        Else
            SprawdzOkres()
        End If
        obliczPW()
    End Sub

    ''' <summary>
    ''' Each chart-type option recolours itself and then lets UstawFramki rearrange the frames for
    ''' the new choice.
    ''' </summary>
    Private Sub optPlanetaWybranadoRadix_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlanetaWybranadoRadix.CheckedChanged
        If optPlanetaWybranadoRadix.Checked = True Then optPlanetaWybranadoRadix.ForeColor = Color.Gold Else optPlanetaWybranadoRadix.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub


    Private Sub optPlanetyWybranedoRadix_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlanetyWybranedoRadix.CheckedChanged
        If optPlanetyWybranedoRadix.Checked = True Then optPlanetyWybranedoRadix.ForeColor = Color.Gold Else optPlanetyWybranedoRadix.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub


    ''' <summary>
    ''' Choosing MC also checks optDzienny, whose own handler then runs, so the daily cycle is
    ''' already selected when UstawFramki is called.
    ''' </summary>
    Private Sub optMC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMC.CheckedChanged
        If optMC.Checked Then optMC.ForeColor = Color.Gold : optDzienny.Checked = True Else optMC.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub

    ''' <summary>
    ''' Asc behaves like MC: it selects the daily cycle first, then rearranges the frames.
    ''' </summary>
    Private Sub optAsc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAsc.CheckedChanged
        If optAsc.Checked Then optAsc.ForeColor = Color.Gold : optDzienny.Checked = True Else optAsc.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub


    Private Sub optPrezentacjaTabelaryczna_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPrezentacjaTabelaryczna.CheckedChanged
        ' This single handler colours both presentation options. When tabular is cleared,
        ' graphical is drawn gold without reading optPrezentacjaGraficzna.Checked.
        If optPrezentacjaTabelaryczna.Checked = True Then optPrezentacjaTabelaryczna.ForeColor = Color.Gold : optPrezentacjaGraficzna.ForeColor = wybraneTlo_tekst Else optPrezentacjaGraficzna.ForeColor = Color.Gold : optPrezentacjaTabelaryczna.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub


    Private Sub optPlanetydoElementRadix_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlanetydoElementRadix.CheckedChanged
        If optPlanetydoElementRadix.Checked = True Then optPlanetydoElementRadix.ForeColor = Color.Gold Else optPlanetydoElementRadix.ForeColor = wybraneTlo_tekst
        UstawFramki()
    End Sub

    ''' <summary>
    ''' UstawLinie runs here without the lw and option test the planet handlers apply. This box and
    ''' chkDomyRadix also feed the aspect-line rule in the yearly cycle handler.
    ''' </summary>
    Private Sub chkPlanetyRadix_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPlanetyRadix.CheckedChanged
        If chkPlanetyRadix.Checked = True Then chkPlanetyRadix.ForeColor = Color.Gold Else chkPlanetyRadix.ForeColor = wybraneTlo_tekst
        UstawLinie()
    End Sub

    Private Sub chkDomyRadix_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDomyRadix.CheckedChanged
        If chkDomyRadix.Checked = True Then chkDomyRadix.ForeColor = Color.Gold Else chkDomyRadix.ForeColor = wybraneTlo_tekst
        UstawLinie()
    End Sub


    ''' <summary>
    ''' Only recolours. cmdZaznacz clears this box after a bulk selection when the graphical frame
    ''' is enabled.
    ''' </summary>
    Private Sub chkLinieAspektów_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLinieAspektów.CheckedChanged
        If chkLinieAspektów.Checked = True Then chkLinieAspektów.ForeColor = Color.Gold Else chkLinieAspektów.ForeColor = wybraneTlo_tekst
    End Sub


    ''' <summary>
    ''' All six cycle options are reset to plain first, so at most one ends up gold. When the frame
    ''' is disabled they all stay plain, and the frame caption keeps its current colour.
    ''' </summary>
    Private Sub fraCykl_EnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraCykl.EnabledChanged
        optDzienny.ForeColor = wybraneTlo_tekst
        optMiesięczny.ForeColor = wybraneTlo_tekst
        optRoczny.ForeColor = wybraneTlo_tekst
        opt12letni.ForeColor = wybraneTlo_tekst
        opt25letni.ForeColor = wybraneTlo_tekst
        opt100letni.ForeColor = wybraneTlo_tekst
        If fraCykl.Enabled = True Then
            fraCykl.ForeColor = Color.Gold
            ' The checked cycle option, whichever of the six it is, is re-highlighted.
            If optDzienny.Checked = True Then optDzienny.ForeColor = Color.Gold : Exit Sub
            If optMiesięczny.Checked = True Then optMiesięczny.ForeColor = Color.Gold : Exit Sub
            If optRoczny.Checked = True Then optRoczny.ForeColor = Color.Gold : Exit Sub
            If opt12letni.Checked = True Then opt12letni.ForeColor = Color.Gold : Exit Sub
            If opt25letni.Checked = True Then opt25letni.ForeColor = Color.Gold : Exit Sub
            If opt100letni.Checked = True Then opt100letni.ForeColor = Color.Gold : Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Unlike the other frame handlers, this one does not test Enabled: the checked option is gold
    ''' after both enabling and disabling. The first checked one in the order optPlanetaRadix,
    ''' optWierzcholekDomu, optPunktEkliptyki wins.
    ''' </summary>
    Private Sub fraElementRadix_EnabledChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraElementRadix.EnabledChanged
        optPlanetaRadix.ForeColor = wybraneTlo_tekst
        optWierzcholekDomu.ForeColor = wybraneTlo_tekst
        optPunktEkliptyki.ForeColor = wybraneTlo_tekst
        If optPlanetaRadix.Checked Then optPlanetaRadix.ForeColor = Color.Gold : Exit Sub
        If optWierzcholekDomu.Checked Then optWierzcholekDomu.ForeColor = Color.Gold : Exit Sub
        If optPunktEkliptyki.Checked Then optPunktEkliptyki.ForeColor = Color.Gold
    End Sub


End Class
