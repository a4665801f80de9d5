' Event handlers for frmElekcja keep its frames, captions and window titles in step with the
' checkboxes and option buttons. They also copy the dialog's choices into variables declared
' outside this file and pass control to other forms. Most option and checkbox changes call
' ustawElekcje. chk8 to chk11 also recompute whether fraWspółwładcy and fraZnaki are enabled.
' cmdOK_Click, cmdNastępny_Click and cmdHoroskop_Click set horoskop, lw, aw, bw, blok and ekon
' before frmMiastaDMR, frmMiastaMR, eleOK or frm1 takes over, so the values they leave behind are
' what those receive. optOkres_CheckedChanged and optWybrany_CheckedChanged switch the dialog
' between the period analysis and the single chart, and each resets buttons, frames, blok, elekrok
' and rw.
Option Strict Off
Option Explicit On
Partial Public Class frmElekcja
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs on every change of chk8, including changes made in code by cmdOdznacz_Click,
	''' cmdZaznacz_Click and optOkres_CheckedChanged. ustawElekcje runs first, then both frames are
	''' recomputed from the current state of all boxes and situation options.
	''' </summary>
	Private Sub chk8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk8.CheckedChanged
		ustawElekcje()
		' And binds tighter than Or, so this reads (chk2 and Sąd) or (chk6 and Firma) or chk10 or
		' (chk11 and one of Dom, Auto, Operacja). Example: with only chk10 checked the frame is
		' enabled whatever situation is chosen; with only chk11 checked and optŚlub chosen it
		' stays disabled.
		fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked Or chk6.Checked And optFirma.Checked Or chk10.Checked Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
		' Reads (Firma and chk7) or (Operacja and (chk7 or chk11)). Example: optFirma with only
		' chk11 checked gives False, while optOperacja with only chk11 checked gives True.
		fraZnaki.Enabled = optFirma.Checked And chk7.Checked Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
	End Sub

	''' <summary>
	''' Same body as chk8_CheckedChanged. The four handlers chk8 to chk11 carry identical
	''' expressions, so a change to the enabling rule must be made in all four.
	''' </summary>
	Private Sub chk9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk9.CheckedChanged
		ustawElekcje()
		fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked Or chk6.Checked And optFirma.Checked Or chk10.Checked Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
		fraZnaki.Enabled = optFirma.Checked And chk7.Checked Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
	End Sub

	''' <summary>
	''' Identical to the chk8 and chk9 handlers. Because chk10 appears alone in the Or chain,
	''' checking it enables fraWspółwładcy on its own.
	''' </summary>
	Private Sub chk10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk10.CheckedChanged
		ustawElekcje()
		fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked Or chk6.Checked And optFirma.Checked Or chk10.Checked Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
		fraZnaki.Enabled = optFirma.Checked And chk7.Checked Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
	End Sub

	''' <summary>
	''' Identical to the other three; chk11 enters both expressions, once paired with Dom, Auto or
	''' Operacja and once with Operacja only.
	''' </summary>
	Private Sub chk11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk11.CheckedChanged
		ustawElekcje()
		fraWspółwładcy.Enabled = chk2.Checked And optSąd.Checked Or chk6.Checked And optFirma.Checked Or chk10.Checked Or chk11.Checked And (optDom.Checked Or optAuto.Checked Or optOperacja.Checked)
		fraZnaki.Enabled = optFirma.Checked And chk7.Checked Or optOperacja.Checked And (chk7.Checked Or chk11.Checked)
	End Sub


    ''' <summary>
    ''' Builds the chart for the current choice. It resets elekrok, nr and ekon, closes frmOptimum
    ''' and hides this form and frmAstrolog. It then sets either the single chart values or the
    ''' period values, and finally shows frm1 and then frmAstrolog.
    ''' </summary>
    Private Sub cmdHoroskop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHoroskop.Click
        elekrok = 0
		nr = 0
		My.Forms.frmOptimum.Close()
		odkryj = "Elekcja"
		Me.Hide()
		My.Forms.frmAstrolog.Hide()
		blok = 1
        aspefem = True
        ekon = 0
        ' With optWybrany the orientation follows orient; every other path forces "V" regardless
        ' of orient.
        If optWybrany.Checked = True Then
            If orient = True Then orientacja = "H" Else orientacja = "V"
            'Wybrany horoskop elekcyjny:
            horoskop = "elekcja"
            aw = "12"
            bw = ""
            lw = "z"
        Else
            orientacja = "V"
            ' Maps the checked situation option to syt: Ślub 1, Sąd 2, Dom 3, Auto 4,
            ' Przeprowadzka 5, Firma 6, Operacja 7. cmdOK_Click holds the same mapping, so both
            ' must be changed together.
            If optŚlub.Checked = True Then
                syt = 1
            ElseIf optSąd.Checked = True Then
                syt = 2
            ElseIf optDom.Checked = True Then
                syt = 3
            ElseIf optAuto.Checked = True Then
                syt = 4
            ElseIf optPrzeprowadzka.Checked = True Then
                syt = 5
            ElseIf optFirma.Checked = True Then
                syt = 6
            ElseIf optOperacja.Checked = True Then
                syt = 7
            Else
                syt = 0
            End If
            horoskop = "pusty"
            lw = "f"
            aw = "8"
            bw = "anelek"
            np = 0
            ' d, m and y are copied unchanged from dp, mp and yp, unlike cmdNastępny_Click, which
            ' advances them first.
            d = dp
            m = mp
            y = yp
        End If
        ' ow and wloz are set after both branches, so they hold the same values on either path.
        ow = 1
		wloz = True
		' frm1 is shown before frmAstrolog, so frmAstrolog, hidden earlier in this method, is
		' shown last.
		My.Forms.frm1.Show()
		My.Forms.frmAstrolog.Show()
    End Sub
    ''' <summary>
    ''' Moves the analysed period forward by the step chosen in fraOkres. It then clears the result
    ''' fields, disables the result buttons, stores the checkbox states in chk and calls eleOK. If
    ''' none of optMiesiąc, optDzień or optDni is checked, d, m and y are left as they were.
    ''' </summary>
    Private Sub cmdNastępny_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNastępny.Click
		My.Forms.frmOptimum.Close()
		If optMiesiąc.Checked = True Then
			' Month step: d becomes 1 and m becomes mp + 1 before badm is called. Example: mp = 12
			' gives m = 13 at the moment badm runs.
			d = 1
			m = mp + 1
			y = yp
            Call badm()
		ElseIf optDzień.Checked = True Then 
			' Day step: dp = 31 gives d = 32 before badd and then badm are called, in that order.
			d = dp + 1
			m = mp
			y = yp
            Call badd()
            Call badm()
        ElseIf optDni.Checked = True Then 
			' Week step: d = dp + 7, so dp = 28 gives d = 35 going into badd and badm.
			d = dp + 7
			m = mp
			y = yp
			Call badd()
            Call badm()
        End If
        elekrok = 0
		My.Forms.frmOptimum.Close()
		blok = 0
		cmdHoroskop.Enabled = False
		cmdWybór.Enabled = False
		cmdNastępny.Enabled = False
		txtData.Text = ""
		txtAnaliza.Text = ""
		txtCzas.Text = ""
		panKolko.Visible = False
		txtKolko.Text = ""
		blok = 1
        aspefem = True
        ekon = 0
        horoskop = "pusty"
        lw = "f"
        aw = "8"
        bw = "anelek"
        odkryj = "elekcja"
		np = 0
		' A box left in the Indeterminate state is first made Checked. In CheckState, Unchecked is
		' 0, Checked is 1 and Indeterminate is 2, so after this step each chk entry from 0 to 11
		' holds only 0 or 1. Example: an indeterminate chk5 stores 1 in chk(5).
		If chk0.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk0.CheckState = System.Windows.Forms.CheckState.Checked
		chk(0) = chk0.CheckState
		If chk1.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk1.CheckState = System.Windows.Forms.CheckState.Checked
		chk(1) = chk1.CheckState
		If chk2.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk2.CheckState = System.Windows.Forms.CheckState.Checked
		chk(2) = chk2.CheckState
		If chk3.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk3.CheckState = System.Windows.Forms.CheckState.Checked
		chk(3) = chk3.CheckState
		If chk4.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk4.CheckState = System.Windows.Forms.CheckState.Checked
		chk(4) = chk4.CheckState
		If chk5.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk5.CheckState = System.Windows.Forms.CheckState.Checked
		chk(5) = chk5.CheckState
		If chk6.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk6.CheckState = System.Windows.Forms.CheckState.Checked
		chk(6) = chk6.CheckState
		If chk7.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk7.CheckState = System.Windows.Forms.CheckState.Checked
		chk(7) = chk7.CheckState
		If chk8.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk8.CheckState = System.Windows.Forms.CheckState.Checked
		chk(8) = chk8.CheckState
		If chk9.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk9.CheckState = System.Windows.Forms.CheckState.Checked
		chk(9) = chk9.CheckState
		If chk10.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk10.CheckState = System.Windows.Forms.CheckState.Checked
		chk(10) = chk10.CheckState
		If chk11.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk11.CheckState = System.Windows.Forms.CheckState.Checked
		chk(11) = chk11.CheckState
		' eleOK runs only after all twelve chk entries and the values above are in place.
		eleOK(graph)
    End Sub
    ''' <summary>
    ''' Clears chk1 to chk11 only; chk0 is never touched by this button or by cmdZaznacz_Click. Each
    ''' box that actually changes raises its CheckedChanged event, so chk8 to chk11 each trigger
    ''' ustawElekcje and the frame updates.
    ''' </summary>
    Private Sub cmdOdznacz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOdznacz.Click
		chk1.Checked = False
		chk2.Checked = False
		chk3.Checked = False
		chk4.Checked = False
		chk5.Checked = False
		chk6.Checked = False
		chk7.Checked = False
		chk8.Checked = False
		chk9.Checked = False
		chk10.Checked = False
		chk11.Checked = False
	End Sub
	''' <summary>
	''' Checks chk1 to chk11 in two passes. Setting Checked to True does nothing for a box already
	''' in the Indeterminate state, because Checked already reports True there.
	''' </summary>
	Private Sub cmdZaznacz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZaznacz.Click
		chk1.Checked = True
		chk2.Checked = True
		chk3.Checked = True
		chk4.Checked = True
		chk5.Checked = True
		chk6.Checked = True
		chk7.Checked = True
		chk8.Checked = True
		chk9.Checked = True
		chk10.Checked = True
		chk11.Checked = True
		' This second pass turns any Indeterminate box into a fully Checked one, which the first
		' pass cannot do.
		chk1.CheckState = System.Windows.Forms.CheckState.Checked
		chk2.CheckState = System.Windows.Forms.CheckState.Checked
		chk3.CheckState = System.Windows.Forms.CheckState.Checked
		chk4.CheckState = System.Windows.Forms.CheckState.Checked
		chk5.CheckState = System.Windows.Forms.CheckState.Checked
		chk6.CheckState = System.Windows.Forms.CheckState.Checked
		chk7.CheckState = System.Windows.Forms.CheckState.Checked
		chk8.CheckState = System.Windows.Forms.CheckState.Checked
		chk9.CheckState = System.Windows.Forms.CheckState.Checked
		chk10.CheckState = System.Windows.Forms.CheckState.Checked
		chk11.CheckState = System.Windows.Forms.CheckState.Checked
	End Sub
	''' <summary>
	''' Opens frmOptimum for picking the best date and time. rw is set to 0 and the orientation is
	''' taken from orient before the forms are shown.
	''' </summary>
	Private Sub cmdWybór_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWybór.Click
		Me.Hide()
		My.Forms.frmAstrolog.Hide()
		rw = 0
		If orient = True Then orientacja = "H" Else orientacja = "V"
		My.Forms.frmOptimum.Show()
		My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      A N A L I Z A   E L E K C Y J N A  -  W Y B Ó R   O P T Y M A L N E J   D A T Y   I   C Z A S U"
		My.Forms.frmAstrolog.Show()
	End Sub
	''' <summary>
	''' Starts either the single chart data entry or the period analysis. It resets the result
	''' fields and counters, normalizes chk0 to chk11 into the chk array as cmdNastępny_Click does,
	''' sets syt and the chart values, and opens a place selection form. frmAstrolog is shown again
	''' at the end on every path.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        elekrok = 0
        My.Forms.frmOptimum.Close()
		cmdHoroskop.Enabled = False
		cmdWybór.Enabled = False
		cmdNastępny.Enabled = False
		txtData.Text = ""
		txtAnaliza.Text = ""
		txtCzas.Text = ""
		odkryj = "elekcja"
		panKolko.Visible = False
		txtKolko.Text = ""
		Me.Hide()
		My.Forms.frmAstrolog.Hide()
		blok = 1
		aspefem = True
        ekon = 0
        ' Same Indeterminate to Checked normalization as in cmdNastępny_Click, so chk holds only 0
        ' or 1 before the next form opens.
        If chk0.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk0.CheckState = System.Windows.Forms.CheckState.Checked
        chk(0) = chk0.CheckState
        If chk1.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk1.CheckState = System.Windows.Forms.CheckState.Checked
        chk(1) = chk1.CheckState
        If chk2.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk2.CheckState = System.Windows.Forms.CheckState.Checked
        chk(2) = chk2.CheckState
        If chk3.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk3.CheckState = System.Windows.Forms.CheckState.Checked
        chk(3) = chk3.CheckState
        If chk4.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk4.CheckState = System.Windows.Forms.CheckState.Checked
        chk(4) = chk4.CheckState
        If chk5.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk5.CheckState = System.Windows.Forms.CheckState.Checked
        chk(5) = chk5.CheckState
        If chk6.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk6.CheckState = System.Windows.Forms.CheckState.Checked
        chk(6) = chk6.CheckState
        If chk7.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk7.CheckState = System.Windows.Forms.CheckState.Checked
        chk(7) = chk7.CheckState
        If chk8.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk8.CheckState = System.Windows.Forms.CheckState.Checked
        chk(8) = chk8.CheckState
        If chk9.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk9.CheckState = System.Windows.Forms.CheckState.Checked
        chk(9) = chk9.CheckState
        If chk10.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk10.CheckState = System.Windows.Forms.CheckState.Checked
        chk(10) = chk10.CheckState
        If chk11.CheckState = System.Windows.Forms.CheckState.Indeterminate Then chk11.CheckState = System.Windows.Forms.CheckState.Checked
        chk(11) = chk11.CheckState
        ' The single chart path sets its values and opens frmMiastaDMR without assigning syt, so
        ' syt keeps whatever an earlier call left in it.
        If optWybrany.Checked = True Then
            'Wybrany horoskop elekcyjny:
            horoskop = "elekcja"
            aw = "12"
            bw = ""
            lw = "z"
            My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: HOROSKOP ELEKCYJNY - WYBÓR MIEJSCA I CZASU"
            My.Forms.frmMiastaDMR.Show()
        Else
            If optŚlub.Checked = True Then
                syt = 1
            ElseIf optSąd.Checked = True Then
                syt = 2
            ElseIf optDom.Checked = True Then
                syt = 3
            ElseIf optAuto.Checked = True Then
                syt = 4
            ElseIf optPrzeprowadzka.Checked = True Then
                syt = 5
            ElseIf optFirma.Checked = True Then
                syt = 6
            ElseIf optOperacja.Checked = True Then
                syt = 7
            Else
                syt = 0
            End If
            horoskop = "pusty"
            lw = "f"
            aw = "8"
            bw = "anelek"
            np = 0
            ' dni is set to 1 for a day and 7 for a week. The month branch leaves dni unchanged
            ' and opens frmMiastaMR instead of frmMiastaDMR.
            If optDzień.Checked = True Then
                dni = 1
                My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: ANALIZA ELEKCYJNA - WYBÓR MIEJSCA I DNIA"
                My.Forms.frmMiastaDMR.Show()
            ElseIf optDni.Checked = True Then
                dni = 7
                My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: ANALIZA ELEKCYJNA - WYBÓR MIEJSCA I TYGODNIA"
                My.Forms.frmMiastaDMR.Show()
            ElseIf optMiesiąc.Checked = True Then
                My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO   Dane: ANALIZA ELEKCYJNA - WYBÓR MIEJSCA I MIESIĄCA"
                My.Forms.frmMiastaMR.Show()
            End If
        End If

        My.Forms.frmAstrolog.Show()
    End Sub
    ''' <summary>
    ''' Keeps lblOrb, orb and ustawElekcje in step with the scroll bar.
    ''' </summary>
    Private Sub vsbOrb_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles vsbOrb.Scroll
        ' Str puts a leading space before non-negative numbers and Trim removes it. Example: a
        ' value of 5 gives " 5" and then "5".
        lblOrb.Text = Trim(Str(vsbOrb.Value))
		' orb is assigned before ustawElekcje is called, so the new value is already in place when
		' that call runs.
		orb = vsbOrb.Value
        Call ustawElekcje()
    End Sub

    ''' <summary>
    ''' Runs both when the option is checked and when it is unchecked, so znaczek is written to 2 on
    ''' every change of this button.
    ''' </summary>
    Private Sub optAplikacyjne_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAplikacyjne.CheckedChanged
        ustawElekcje()
        znaczek = 2
    End Sub
    ''' <summary>
    ''' znaczek becomes 3 here only while optOkres is checked; otherwise the previous value is kept.
    ''' </summary>
    Private Sub optKątowe_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optKątowe.CheckedChanged
        ustawElekcje()
        If optOkres.Checked = True Then znaczek = 3
    End Sub
    ''' <summary>
    ''' Switches the dialog into the period analysis. It colours and clears the fields, sets the
    ''' window title from the chosen period, and enables the period controls. It restores the aspect
    ''' option from znaczek, clears all boxes, and finally enables fraTransakcja and fraZnaki
    ''' according to syt. It runs on uncheck as well as on check.
    ''' </summary>
    Private Sub optOkres_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOkres.CheckedChanged
		panKolko.Visible = False
		txtKolko.Visible = True
		txtKolko.BackColor = wybraneDane
		txtData.BackColor = wybraneDane
		txtData.ForeColor = wybraneDane_tekst
		If optDzień.Checked = True Then
			My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      D Z I E N N A   A N A L I Z A   E L E K C Y J N A"
        ElseIf optDni.Checked = True Then
            My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      T Y G O D N I O W A   A N A L I Z A   E L E K C Y J N A"
        Else
            My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      M I E S I Ę C Z N A   A N A L I Z A   E L E K C Y J N A"
        End If
        cmdWybór.Enabled = False
        cmdNastępny.Enabled = False
        cmdHoroskop.Text = "Analiza elekcyjna"
        cmdHoroskop.Enabled = False
        cmdZaznacz.Enabled = True
        cmdOdznacz.Enabled = True
        cmdZaznaczenia.Enabled = True
        fraSytuacja.Enabled = True
        fraOkres.Enabled = True
		' fraOrb follows optKątowe as it stands before the znaczek restore below. Example: with
		' optZnakowe checked and znaczek = 3, fraOrb is disabled here, and the later switch to
		' optKątowe does not re-enable it in this method.
		fraOrb.Enabled = optKątowe.Checked
		fraAspekty.Enabled = True
		txtKolko.Text = ""
		txtData.Text = "Pełna analiza elekcyjna:"
		txtAnaliza.Text = ""
		txtCzas.Text = ""
		blok = 0
        elekrok = 0
        rw = 2
        fraAspekty.Enabled = True
        ' znaczek 1 selects optZnakowe, 2 selects optAplikacyjne, and any other value, including
        ' 0, selects optKątowe. Checking one of these fires its handler, which calls ustawElekcje
        ' and writes znaczek again.
        If znaczek = 1 Then
            optZnakowe.Checked = True
        ElseIf znaczek = 2 Then
            optAplikacyjne.Checked = True
        Else
            optKątowe.Checked = True
        End If
        ' Clearing the boxes fires the chk8 to chk11 handlers, which set fraZnaki. The syt block
        ' below then overrides fraZnaki, while fraWspółwładcy keeps what those handlers computed.
        chk1.Checked = False
        chk2.Checked = False
        chk3.Checked = False
        chk4.Checked = False
        chk5.Checked = False
        chk6.Checked = False
        chk7.Checked = False
        chk8.Checked = False
        chk9.Checked = False
        chk10.Checked = False
        chk11.Checked = False
		ustawElekcje()
		' In this file syt is assigned only by cmdHoroskop_Click and cmdOK_Click, so this test
		' uses the situation from the last of those runs, not the options checked at this moment.
		' Dom and Auto relabel fraTransakcja for buying and selling, Firma enables only fraZnaki,
		' and Operacja relabels fraTransakcja and enables both frames.
		If syt = 3 Or syt = 4 Then
			fraTransakcja.Enabled = True
			fraTransakcja.Text = "Transakcja"
			optKupno.Text = "Kupno"
			optSprzedaż.Text = "Sprzedaż"
        ElseIf syt = 6 Then
            fraZnaki.Enabled = True
        ElseIf syt = 7 Then
            fraTransakcja.Enabled = True
            fraZnaki.Enabled = True
            fraTransakcja.Text = "Operacja"
            optKupno.Text = "Chirurgiczna"
            optSprzedaż.Text = "Kosmetyczna"
        Else
            ' syt 0, 1, 2 and 5 disable both frames.
            fraTransakcja.Enabled = False
            fraZnaki.Enabled = False
        End If
    End Sub
	''' <summary>
	''' optTradycyjne, optPodwójne, optPojedyncze, optWłasne, optKupno and optSprzedaż only call
	''' ustawElekcje, on uncheck as well as on check. Their state also selects the ruler text in the
	''' sign handlers further down.
	''' </summary>
	Private Sub optTradycyjne_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTradycyjne.CheckedChanged
        ustawElekcje()
    End Sub
    Private Sub optPodwójne_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPodwójne.CheckedChanged
        ustawElekcje()
    End Sub
    Private Sub optPojedyncze_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPojedyncze.CheckedChanged
        ustawElekcje()
    End Sub
    Private Sub optWłasne_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWłasne.CheckedChanged
        ustawElekcje()
    End Sub
    ''' <summary>
    ''' Switches the dialog to the single chart. It copies panKolko's colours, clears the fields,
    ''' disables the analysis buttons and frames and leaves only fraOrb enabled. blok becomes 1 and
    ''' rw becomes 4.
    ''' </summary>
    Private Sub optWybrany_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWybrany.CheckedChanged
        txtData.BackColor = panKolko.BackColor
        txtData.ForeColor = panKolko.ForeColor
        txtKolko.BackColor = txtData.BackColor
        txtKolko.Text = ""
        txtData.Text = "Horoskop elekcyjny"
        My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      H O R O S K O P   E L E K C Y J N Y"
        cmdWybór.Enabled = False
        cmdNastępny.Enabled = False
        cmdHoroskop.Text = "Horoskop elekcyjny"
        cmdHoroskop.Enabled = False
        cmdZaznacz.Enabled = False
        cmdOdznacz.Enabled = False
        cmdZaznaczenia.Enabled = False
        fraSytuacja.Enabled = False
        fraTransakcja.Enabled = False
        fraZnaki.Enabled = False
        fraOkres.Enabled = False
        fraWspółwładcy.Enabled = False
        fraOrb.Enabled = True
        txtAnaliza.Text = ""
        txtCzas.Text = ""
        ' Forcing optKątowe fires its handler if it was not already checked. fraAspekty is
        ' disabled right after, so the choice cannot be changed while in this mode.
        optKątowe.Checked = True
        fraAspekty.Enabled = False
		blok = 1
        elekrok = 0
        rw = 4
        ustawElekcje()
    End Sub
    ''' <summary>
    ''' Each sign handler sets fraZnaki's caption. While chk7 is checked it names the Moon in that
    ''' sign; otherwise it names the ruler. The caption is set only when the sign option changes, so
    ''' it reflects chk7 at that moment.
    ''' </summary>
    Private Sub optBaran_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBaran.CheckedChanged
        If chk7.Checked = True Then fraZnaki.Text = "Księżyc w znaku Barana" Else fraZnaki.Text = "Mars władca operacji"
	End Sub
	Private Sub optBliźnięta_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBliźnięta.CheckedChanged
        If chk7.Checked = True Then fraZnaki.Text = "Księżyc w znaku Bliźniąt" Else fraZnaki.Text = "Merkury władca operacji"
	End Sub
	''' <summary>
	''' Ruler depends on the mode option: Pojedyncze gives Eris, Tradycyjne or Podwójne gives Wenus.
	''' Any other mode reads the name from planetyy.
	''' </summary>
	Private Sub optByk_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optByk.CheckedChanged
        If chk7.Checked = True Then
            fraZnaki.Text = "Księżyc w znaku Byka"
        ElseIf optPojedyncze.Checked = True Then
            fraZnaki.Text = "Eris władca operacji"
        ElseIf optTradycyjne.Checked = True Or optPodwójne.Checked = True Then
            fraZnaki.Text = "Wenus władca operacji"
        Else
            Dim I As Integer
            For I = 1 To 12
                If ds(1, I) = 2 Then Exit For
            Next I
            ' planetyy is read in 7-character slots starting at 7 * I - 6. Example: I = 3 takes
            ' characters 15 to 21, trimmed. With I = 13 the slot starts at 85, and Mid returns an
            ' empty string if planetyy is shorter, leaving the caption as " władca operacji".
            Dim A As String = Trim(Mid(planetyy, 7 * I - 6, 7))
            fraZnaki.Text = A & " władca operacji"
        End If
    End Sub
    ''' <summary>
    ''' The option sets cmdNastępny's caption, and cmdNastępny_Click reads the same option to choose
    ''' a 7-day step.
    ''' </summary>
    Private Sub optDni_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDni.CheckedChanged
		cmdNastępny.Text = "Następny tydzień"
		My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      T Y G O D N I O W A   A N A L I Z A   E L E K C Y J N A"
	End Sub
	Private Sub optDzień_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDzień.CheckedChanged
		cmdNastępny.Text = "Następny dzień"
		My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      D Z I E N N A   A N A L I Z A   E L E K C Y J N A"
    End Sub
    Private Sub optKoziorożec_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optKoziorożec.CheckedChanged
        If chk7.Checked = True Then fraZnaki.Text = "Księżyc w znaku Koziorożca" Else fraZnaki.Text = "Saturn władca operacji"
    End Sub
	Private Sub optKupno_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optKupno.CheckedChanged
        ustawElekcje()
	End Sub
	Private Sub optLew_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLew.CheckedChanged
        If chk7.Checked = True Then fraZnaki.Text = "Księżyc w znaku Lwa" Else fraZnaki.Text = "Słońce władca operacji"
	End Sub
	Private Sub optMiesiąc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optMiesiąc.CheckedChanged
		cmdNastępny.Text = "Następny miesiąc"
		My.Forms.frmAstrolog.Text = "ASTROLOG 5.0 DEMO      M I E S I Ę C Z N A   A N A L I Z A   E L E K C Y J N A"
    End Sub
    ''' <summary>
    ''' Same pattern as optByk_CheckedChanged with Ceres and Merkury, scanning ds(1, I) for 6.
    ''' </summary>
    Private Sub optPanna_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPanna.CheckedChanged
        If chk7.Checked = True Then
            fraZnaki.Text = "Księżyc w znaku Panny"
        ElseIf optPojedyncze.Checked = True Then
            fraZnaki.Text = "Ceres władca operacji"
        ElseIf optTradycyjne.Checked = True Or optPodwójne.Checked = True Then
            fraZnaki.Text = "Merkury władca operacji"
        Else
            Dim I As Integer
            For I = 1 To 12
                If ds(1, I) = 6 Then Exit For
            Next I
            Dim A As String = Trim(Mid(planetyy, 7 * I - 6, 7))
            fraZnaki.Text = A & " władca operacji"
        End If
    End Sub
    Private Sub optRak_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRak.CheckedChanged
        If chk7.Checked = True Then fraZnaki.Text = "Księżyc w znaku Raka" Else fraZnaki.Text = "Księżyc władca operacji"
    End Sub
	''' <summary>
	''' The mode grouping differs from Byk and Panna: Tradycyjne alone gives Jowisz, while
	''' Pojedyncze or Podwójne give Neptun. The lookup scans ds(1, I) for 12.
	''' </summary>
	Private Sub optRyby_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRyby.CheckedChanged
        If chk7.Checked = True Then
            fraZnaki.Text = "Księżyc w znaku Ryb"
        ElseIf optTradycyjne.Checked = True Then
            fraZnaki.Text = "Jowisz władca operacji"
        ElseIf optPojedyncze.Checked = True Or optPodwójne.Checked = True Then
            fraZnaki.Text = "Neptun władca operacji"
        Else
            Dim I As Integer
            For I = 1 To 12
                If ds(1, I) = 12 Then Exit For
            Next I
            Dim A As String = Trim(Mid(planetyy, 7 * I - 6, 7))
            fraZnaki.Text = A & " władca operacji"
        End If
    End Sub
    Private Sub optSąd_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSąd.CheckedChanged
    End Sub
    ''' <summary>
    ''' Same grouping as optRyby_CheckedChanged with Mars and Pluton; the lookup scans for 8 and
    ''' falls back to I = 13 when nothing matches.
    ''' </summary>
    Private Sub optSkorpion_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSkorpion.CheckedChanged
        If chk7.Checked = True Then
            fraZnaki.Text = "Księżyc w znaku Skorpiona"
        ElseIf optTradycyjne.Checked = True Then
            fraZnaki.Text = "Mars władca operacji"
        ElseIf optPojedyncze.Checked = True Or optPodwójne.Checked = True Then
            fraZnaki.Text = "Pluton władca operacji"
        Else
            Dim I As Integer
            For I = 1 To 12
                If ds(1, I) = 8 Then Exit For
            Next I
            Dim A As String = Trim(Mid(planetyy, 7 * I - 6, 7))
            fraZnaki.Text = A & " władca operacji"
        End If
    End Sub
    Private Sub optSprzedaż_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSprzedaż.CheckedChanged
        ustawElekcje()
    End Sub
    Private Sub optStrzelec_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optStrzelec.CheckedChanged
        If chk7.Checked = True Then fraZnaki.Text = "Księżyc w znaku Strzelca" Else fraZnaki.Text = "Jowisz władca operacji"
    End Sub
    Private Sub optŚlub_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optŚlub.CheckedChanged
    End Sub
    Private Sub optWaga_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWaga.CheckedChanged
        If chk7.Checked = True Then fraZnaki.Text = "Księżyc w znaku Wagi" Else fraZnaki.Text = "Wenus władca operacji"
    End Sub
    ''' <summary>
    ''' Same grouping with Saturn and Uran; the lookup scans ds(1, I) for 11.
    ''' </summary>
    Private Sub optWodnik_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWodnik.CheckedChanged
        If chk7.Checked = True Then
            fraZnaki.Text = "Księżyc w znaku Wodnika"
        ElseIf optTradycyjne.Checked = True Then
            fraZnaki.Text = "Saturn władca operacji"
        ElseIf optPojedyncze.Checked = True Or optPodwójne.Checked = True Then
            fraZnaki.Text = "Uran władca operacji"
        Else
            Dim I As Integer
            For I = 1 To 12
                If ds(1, I) = 11 Then Exit For
            Next I
            Dim A As String = Trim(Mid(planetyy, 7 * I - 6, 7))
            fraZnaki.Text = A & " władca operacji"
        End If
    End Sub
    ''' <summary>
    ''' Unlike optKątowe, this sets znaczek unconditionally, on both check and uncheck.
    ''' </summary>
    Private Sub optZnakowe_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optZnakowe.CheckedChanged
        Call ustawElekcje()
		znaczek = 1
	End Sub

    ''' <summary>
    ''' MouseEnter and MouseDown raise the shared ToolTip flag. The next MouseMove sets the hint
    ''' once and lowers the flag, so SetToolTip is not called on every mouse movement.
    ''' </summary>
    Private Sub optBaran_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optBaran.MouseDown
        ToolTip = True
    End Sub

    Private Sub optBaran_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optBaran.MouseEnter
        ToolTip = True
    End Sub

    ''' <summary>
    ''' The hint text depends on the situation: body parts for Operacja, business traits for Firma.
    ''' With neither checked, no text is set but the flag is still cleared, so an earlier hint stays
    ''' attached.
    ''' </summary>
    Private Sub optBaran_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optBaran.MouseMove
        If ToolTip = True Then
            If optOperacja.Checked = True Then
                ToolTip1.SetToolTip(optBaran, "Głowa, mózg, oczy, szczęka, zęby.")
            ElseIf optFirma.Checked = True Then
                ToolTip1.SetToolTip(optBaran, "Przedsięwzięcia wymagające inicjatywy, odwagi, szybkiej decyzji i pewnego ryzyka.")
            End If
            ToolTip = False
        End If
    End Sub

    ''' <summary>
    ''' Same flag mechanism as optBaran; the one ToolTip flag is shared by all three signs.
    ''' </summary>
    Private Sub optByk_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optByk.MouseDown
        ToolTip = True
    End Sub

    Private Sub optByk_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optByk.MouseEnter
        ToolTip = True
    End Sub

    ''' <summary>
    ''' Sets the optByk hint once per entry or click, choosing the Operacja or Firma text.
    ''' </summary>
    Private Sub optByk_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optByk.MouseMove
        If ToolTip = True Then
            If optOperacja.Checked = True Then
                ToolTip1.SetToolTip(optByk, "Szyja, gardło, tchawica, nos, błony śluzowe.")
            ElseIf optFirma.Checked = True Then
                ToolTip1.SetToolTip(optByk, "Profity finansowe i wytrwałość w dążeniu do realizacji zamierzenia.")
            End If
            ToolTip = False
        End If
    End Sub

    Private Sub optBliźnięta_MouseDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optBliźnięta.MouseDown
        ToolTip = True
    End Sub

    Private Sub optBliźnięta_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optBliźnięta.MouseEnter
        ToolTip = True
    End Sub

    ''' <summary>
    ''' Same pattern for optBliźnięta; other situations leave the hint unchanged.
    ''' </summary>
    Private Sub optBliźnięta_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optBliźnięta.MouseMove
        If ToolTip = True Then
            If optOperacja.Checked = True Then
                ToolTip1.SetToolTip(optBliźnięta, "Płuca, barki, ramiona, ręce.")
            ElseIf optFirma.Checked = True Then
                ToolTip1.SetToolTip(optBliźnięta, "Wydawcy, ale nie zajęcia rutynowe.")
            End If
            ToolTip = False
        End If
    End Sub
End Class
