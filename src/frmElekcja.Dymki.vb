' Keeps the hover text of the zodiac-sign option buttons and the criterion check boxes in step
' with whichever event type and aspect mode are currently checked on frmElekcja. Every control
' here has MouseDown and MouseEnter handlers that raise the shared Boolean field tooltip. Every
' control except chk11 also has a MouseMove handler: when it sees the flag raised, it picks a text
' from the checked options, passes it to ToolTip1.SetToolTip and lowers the flag. The text is
' therefore rebuilt once per entry or click rather than on every movement, and it reflects the
' option state at that moment. When no branch matches, SetToolTip is skipped and ToolTip1 keeps
' whatever text that control had before, or none.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raising the flag on a click as well as on entry lets the text be recomputed without leaving
    ''' the control, for example after another event type was checked while the pointer stayed over
    ''' it.
    ''' </summary>
    Private Sub optRak_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optRak.MouseDown
        tooltip = True
    End Sub

    ''' <summary>
    ''' Entering the control allows exactly one text refresh, which the next MouseMove over it will
    ''' perform.
    ''' </summary>
    Private Sub optRak_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optRak.MouseEnter
        tooltip = True
    End Sub


    ''' <summary>
    ''' Only the optOperacja and optFirma modes have a text for this sign: the first lists parts of
    ''' the body, the second lines of business. Under any other mode, SetToolTip is not called and
    ''' the earlier text for optRak stays in ToolTip1.
    ''' </summary>
    Private Sub optRak_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optRak.MouseMove
    ' The flag test stops SetToolTip from running on every pixel of movement; without it, the text
    ' would be reassigned continuously while the pointer moves over the control.
    If tooltip = True Then
        ' optOperacja is tested before optFirma, so its text is the one used if both read as
        ' checked.
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optRak, "Żołądek, brzuch, macica.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optRak, "Hotele, restauracje, jadłodalnie, puby.")
        End If
        ' The flag is lowered even when neither branch matched, so nothing more happens until the
        ' next MouseEnter or MouseDown.
        tooltip = False
    End If
End Sub

    Private Sub optLew_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optLew.MouseDown
         tooltip = True
    End Sub

    Private Sub optLew_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optLew.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Same handshake as optRak, with its own pair of texts; both wordings are fixed strings that
    ''' do not depend on orb or aspect mode.
    ''' </summary>
    Private Sub optLew_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optLew.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optLew, "Serce, piersi, okolica krzyżowa.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optLew, "Reklama, biznes związany z prezentowaniem kultury.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub optPanna_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optPanna.MouseDown
         tooltip = True
    End Sub

    Private Sub optPanna_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optPanna.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' As with the other signs, an event type other than optOperacja or optFirma leaves the
    ''' previous text in place.
    ''' </summary>
    Private Sub optPanna_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optPanna.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optPanna, "Jelita, wątroba, żółć.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optPanna, "Zajęcia rutynowe i polegające na naśladownictwie.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub optWaga_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optWaga.MouseDown
         tooltip = True
    End Sub

    Private Sub optWaga_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optWaga.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' The optFirma text here is a long comma-separated list; ToolTip1 shows it as given, with no
    ''' wrapping done in this code.
    ''' </summary>
    Private Sub optWaga_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optWaga.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optWaga, "Nerki, okolica lędźwiowa.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optWaga, "Ozdoby, modne ubiory, pamiątki, organizowanie przyjęć, wesel, uroczystości, kancelarie prawnicze.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub optSkorpion_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optSkorpion.MouseDown
         tooltip = True
    End Sub

    Private Sub optSkorpion_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optSkorpion.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Same two-mode choice as the other signs, with the flag cleared afterwards whichever way it
    ''' went.
    ''' </summary>
    Private Sub optSkorpion_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optSkorpion.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optSkorpion, "Narządy płciowe i wydalnicze.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optSkorpion, "Usługi pogrzebowe.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub optStrzelec_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optStrzelec.MouseDown
         tooltip = True
    End Sub

    Private Sub optStrzelec_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optStrzelec.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Same pattern again; only the two strings differ from the neighbouring sign handlers.
    ''' </summary>
    Private Sub optStrzelec_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optStrzelec.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optStrzelec, "Biodra, miednica, uda.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optStrzelec, "Firmy prawnicze i związane z zagranicą i kapitałem zagranicznym, wyższe uczelnie.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub optKoziorożec_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optKoziorożec.MouseDown
         tooltip = True
    End Sub

    Private Sub optKoziorożec_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optKoziorożec.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Texts for optKoziorożec follow the same optOperacja-then-optFirma order as every other sign
    ''' handler in this class.
    ''' </summary>
    Private Sub optKoziorożec_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optKoziorożec.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optKoziorożec, "Kolana, stawy, szkielet.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optKoziorożec, "Sprawy administracyjne, kariera zawodowa i polityczna.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub optWodnik_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optWodnik.MouseDown
         tooltip = True
    End Sub

    Private Sub optWodnik_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optWodnik.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Both texts are fixed; no option other than optOperacja or optFirma changes what this sign
    ''' shows.
    ''' </summary>
    Private Sub optWodnik_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optWodnik.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optWodnik, "Podudzia, kostki, krwioobieg, autonomiczny układ nerwowy.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optWodnik, "Zakłady elektryczne, sklepy ze sprzętem elektrycznym i elektronicznym.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub optRyby_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optRyby.MouseDown
         tooltip = True
    End Sub

    Private Sub optRyby_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles optRyby.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Last sign handler, with the same structure as the preceding ones, so a new sign would need
    ''' its own trio of handlers wired to its option button.
    ''' </summary>
    Private Sub optRyby_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optRyby.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(optRyby, "Stopy, układ limfatyczny.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(optRyby, "Napoje, sklepy lub studia fotograficzne.")
        End If
        tooltip = False
    End If
    End Sub

    ''' <summary>
    ''' chk0 uses the same flag as the sign buttons, and entering it or clicking it arms one
    ''' refresh.
    ''' </summary>
    Private Sub chk0_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk0.MouseDown
         tooltip = True
    End Sub

    Private Sub chk0_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk0.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Only optOperacja has a text for chk0; with any other mode checked, the box keeps its
    ''' previous text, or shows none if it was never given one.
    ''' </summary>
    Private Sub chk0_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk0.MouseMove
    If tooltip = True Then
        If optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(chk0, "Okres od ostatniego aspektu Księżyca w znaku zodiaku, do końca znaku.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub chk2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk2.MouseDown
         tooltip = True
    End Sub

    Private Sub chk2_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk2.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' The event type decides the text first, tested in the order optWybrany, optŚlub, optSąd,
    ''' optDom, optFirma, optOperacja. optAuto and optPrzeprowadzka have no branch, so under them
    ''' chk2 keeps its earlier text.
    ''' </summary>
    Private Sub chk2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk2.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then
            Me.ToolTip1.SetToolTip(chk2, "Planeta, do której Księżyc dojdzie po najbliższym nowiu lub pełni; jej charakter wpływa decydująco na sprawę.")
        ElseIf optŚlub.Checked = True Then
            ' optKątowe gives the orb-based wording and optAplikacyjne the aplikacyjne wording;
            ' anything else falls back to the sign-based wording with a fixed 0 to 30° range.
            If optKątowe.Checked = True Then
                ' Str puts a leading space before a non-negative number, so orb = 8 becomes " 8"
                ' and the text ends "w zakresie 8°" with no explicit separator; a negative orb
                ' would put its minus sign in that place instead.
                Me.ToolTip1.SetToolTip(chk2, "Okres, w którym są harmonijne aspekty Słońca z Księżycem, Wenus z Marsem i Księżycem w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk2, "Okres, w którym są harmonijne znakowe, aplikacyjne aspekty Słońca z Księżycem, Wenus z Marsem i Księżycem od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk2, "Okres, w którym są harmonijne znakowe aspekty Słońca z Księżycem, Wenus z Marsem i Księżycem od 0 do 30°")
            End If
        ElseIf optSąd.Checked = True Then
            ' The optSąd and optDom texts are fixed and ignore the aspect mode.
            Me.ToolTip1.SetToolTip(chk2, "Conajmniej jedna z planet wywyższona lub we władztwie, a druga nie wygnana i nie w upadku, w znaku i domu.")
        ElseIf optDom.Checked = True Then
            Me.ToolTip1.SetToolTip(chk2, "Okres, w którym Księżyc przebywa w Byku lub w Raku.")
        ElseIf optFirma.Checked = True Then
            ' optFirma has only two wordings: optAplikacyjne is not tested here, so it shares the
            ' Else text with the sign-based mode.
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk2, "Okres, w którym Słońce tworzy trygon lub sekstyl do Jowisza lub Saturna w zakresie" + Str(orb) + "°")
            Else
                Me.ToolTip1.SetToolTip(chk2, "Okres, w którym Słońce tworzy znakowy trygon lub sekstyl do Jowisza lub Saturna od 0 do 30°")
            End If
        ElseIf optOperacja.Checked = True Then
            ' optOperacja uses the same three-way split on aspect mode as optŚlub, but with
            ' wording about aspects of the Sun alone.
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk2, "Okres, w którym Słońce tworzy harmonijne aspekty w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk2, "Okres, w którym Słońce tworzy znakowe, aplikacyjne i harmonijne aspekty od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk2, "Okres, w którym Słońce tworzy znakowe harmonijne aspekty od 0 do 30°")
            End If
        End If
        ' The flag is cleared after any branch, including when no event-type option matched.
        tooltip = False
    End If
    End Sub

    Private Sub chk1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk1.MouseDown
         tooltip = True
    End Sub

    Private Sub chk1_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk1.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' optWybrany gets one wording and every other event type shares the other, so chk1 always
    ''' receives a text on each refresh.
    ''' </summary>
    Private Sub chk1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk1.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then
            Me.ToolTip1.SetToolTip(chk1, "Przybywanie lub ubywanie Księżyca.")
        Else : Me.ToolTip1.SetToolTip(chk1, "Okres od nowiu do pełni.")
        End If
        tooltip = False
    End If
    End Sub

    Private Sub chk3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk3.MouseDown
         tooltip = True
    End Sub

    Private Sub chk3_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk3.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' The two single-line Ifs test opposite values of optWybrany.Checked, so exactly one of them
    ''' sets a text on each pass.
    ''' </summary>
    Private Sub chk3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk3.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then Me.ToolTip1.SetToolTip(chk3, "Zaćmienie Słońca lub Księżyca - dzień zaćmienia lub 12 godzin od środka zaćmienia.")
        If optWybrany.Checked = False Then Me.ToolTip1.SetToolTip(chk3, "Okres wpływu zaćmienia Słońca lub Księżyca - dzień zaćmienia lub 12 godzin od środka zaćmienia.")
        tooltip = False
    End If
    End Sub

    Private Sub chk4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk4.MouseDown
         tooltip = True
    End Sub

    Private Sub chk4_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk4.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' As with chk3, the text for all other types differs from the optWybrany text only in being
    ''' phrased as a period of time.
    ''' </summary>
    Private Sub chk4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk4.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then Me.ToolTip1.SetToolTip(chk4, "Księżyc na Drodze Ognistej (via combusta), w Skorpionie (upadek) lub Koziorożcu (wygnanie).")
        If optWybrany.Checked = False Then Me.ToolTip1.SetToolTip(chk4, "Okres, w którym Księżyc przebywa na Drodze Ognistej (via combusta), w Skorpionie (upadek) lub Koziorożcu (wygnanie).")
        tooltip = False
    End If
    End Sub

    Private Sub chk5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk5.MouseDown
         tooltip = True
    End Sub

    Private Sub chk5_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk5.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' With optWybrany checked, the aspect mode picks one of three wordings. For every other event
    ''' type the same three-way test on optKątowe and optAplikacyjne applies, with period wording,
    ''' so which of those other types is checked makes no difference to chk5.
    ''' </summary>
    Private Sub chk5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk5.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk5, "Nieharmonijne aspekty Księżyca w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk5, "Nieharmonijne znakowe aspekty aplikacyjne Księżyca od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk5, "Nieharmonijne znakowe aspekty Księżyca od 0 do 30°")
            End If
        ElseIf optKątowe.Checked = True Then
            ' The orb is inserted through Str as in chk2, so orb = 3 gives "w zakresie 3°".
            Me.ToolTip1.SetToolTip(chk5, "Okres, w którym Księżyc tworzy kwadraturę, kwinkunks lub opozycję w zakresie" + Str(orb) + "°")
        ElseIf optAplikacyjne.Checked = True Then
            Me.ToolTip1.SetToolTip(chk5, "Okres, w którym Księżyc tworzy znakową, aplikacyjną kwadraturę, kwinkunks lub opozycję od 0 do 30°")
        Else
            Me.ToolTip1.SetToolTip(chk5, "Okres, w którym Księżyc tworzy znakową kwadraturę, kwinkunks lub opozycję od 0 do 30°")
        End If
        tooltip = False
    End If
End Sub

    Private Sub chk8_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk8.MouseDown
         tooltip = True
    End Sub

    Private Sub chk8_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk8.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Two wordings chosen by optWybrany; because of the Else, chk8 always gets a text.
    ''' </summary>
    Private Sub chk8_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk8.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then
            Me.ToolTip1.SetToolTip(chk8, "Słońce, Księżyc, Wenus i Jowisz nad horyzontem.")
        Else
            Me.ToolTip1.SetToolTip(chk8, "Okres, w którym Słońce, Księżyc, Wenus i Jowisz są nad horyzontem.")
        End If
        tooltip = False
    End If
End Sub

    Private Sub chk6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk6.MouseDown
         tooltip = True
    End Sub

    Private Sub chk6_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk6.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' The retrograde planets named depend on the event type. Only optAuto and optOperacja also
    ''' read optKupno.
    ''' </summary>
    Private Sub chk6_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk6.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then
            Me.ToolTip1.SetToolTip(chk6, "Retrogradacja planet.")
        ElseIf optŚlub.Checked = True Then
            Me.ToolTip1.SetToolTip(chk6, "Okres retrogradacji Wenus.")
        ElseIf optSąd.Checked = True Then
            Me.ToolTip1.SetToolTip(chk6, "Okres retrogradacji Merkurego.")
        ElseIf optDom.Checked = True Or optPrzeprowadzka.Checked = True Then
            Me.ToolTip1.SetToolTip(chk6, "Okres retrogradacji Merkurego lub Wenus.")
        ElseIf optAuto.Checked = True Then
            ' Under optAuto, a checked optKupno adds Mars to Mercury; otherwise only Mercury is
            ' named.
            If optKupno.Checked = True Then
                Me.ToolTip1.SetToolTip(chk6, "Okres retrogradacji Merkurego lub Marsa.")
            Else
                Me.ToolTip1.SetToolTip(chk6, "Okres retrogradacji Merkurego.")
            End If
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(chk6, "Okres retrogradacji Merkurego, Wenus lub władcy MC.")
        ElseIf optOperacja.Checked = True Then
            ' Under optOperacja, a checked optKupno gives the Mercury-or-Mars text, while the Else
            ' branch also names Venus.
            If optKupno.Checked = True Then
                Me.ToolTip1.SetToolTip(chk6, "Okres retrogradacji Merkurego lub Marsa.")
            Else
                Me.ToolTip1.SetToolTip(chk6, "Okres retrogradacji Merkurego, Wenus lub Marsa.")
            End If
        End If
        tooltip = False
    End If
    End Sub

    Private Sub chk7_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk7.MouseDown
         tooltip = True
    End Sub

    Private Sub chk7_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk7.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' optWybrany is tested first, so its wording wins over any other checked event type.
    ''' </summary>
    Private Sub chk7_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk7.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then
            Me.ToolTip1.SetToolTip(chk7, "Księżyc i Ascendent w znaku kardynalnym, stałym bądź zmiennym.")
        ElseIf optŚlub.Checked = True Then
            Me.ToolTip1.SetToolTip(chk7, "Okres, w którym Ascendent jest w znaku stałym, Wadze, Raku lub Koziorożcu, a Księżyc we Lwie lub w Wadze.")
        ElseIf optSąd.Checked = True Then
            Me.ToolTip1.SetToolTip(chk7, "Okres, w którym Ascendent jest w Baranie lub Skorpionie.")
        ElseIf optDom.Checked = True Or optAuto.Checked = True Then
            If optKupno.Checked = True Then
                Me.ToolTip1.SetToolTip(chk7, "Okres, w którym Ascendent jest w znaku stałym.")
            Else
                Me.ToolTip1.SetToolTip(chk7, "Okres, w którym Ascendent jest w znaku kardynalnym lub zmiennym.")
            End If
        ElseIf optPrzeprowadzka.Checked = True Then
            Me.ToolTip1.SetToolTip(chk7, "Okres, w którym Ascendent jest w znaku stałym.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(chk7, "Okres, w którym Księżyc przebywa w wybranym znaku zodiaku.")
        ElseIf optOperacja.Checked = True Then
            Me.ToolTip1.SetToolTip(chk7, "Okres, w którym Księżyc tranzytuje znak zodiaku odnoszący się do operowanej części ciała.")
        End If
        tooltip = False
    End If
End Sub

    Private Sub chk9_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk9.MouseDown
         tooltip = True
    End Sub

    Private Sub chk9_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk9.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' Only optWybrany, optŚlub, optDom, optPrzeprowadzka and optFirma have texts; under optSąd,
    ''' optAuto or optOperacja, chk9 keeps its earlier text.
    ''' </summary>
    Private Sub chk9_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk9.MouseMove
    If tooltip = True Then
        If optWybrany.Checked = True Then
            Me.ToolTip1.SetToolTip(chk9, "Mars, Saturn lub Uran w domach kątowych.")
        ElseIf optŚlub.Checked = True Then
            Me.ToolTip1.SetToolTip(chk9, "Okres, w którym Saturn lub Uran przebywa w domu kątowym.")
        ElseIf optDom.Checked = True Then
            Me.ToolTip1.SetToolTip(chk9, "Okres, w którym Mars, Saturn, Uran, Neptun lub Pluton przebywa w domu kątowym.")
        ElseIf optPrzeprowadzka.Checked = True Then
            Me.ToolTip1.SetToolTip(chk9, "Okres, w którym Mars, Saturn lub Uran przebywa w domu kątowym.")
        ElseIf optFirma.Checked = True Then
            Me.ToolTip1.SetToolTip(chk9, "Okres, w którym Saturn przebywa w domu kątowym.")
        End If
        tooltip = False
    End If
End Sub

    Private Sub chk10_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk10.MouseDown
         tooltip = True
    End Sub

    Private Sub chk10_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk10.MouseEnter
        tooltip = True
    End Sub

    ''' <summary>
    ''' There is no optWybrany branch here. Every other event type names different rulers and,
    ''' except for optSąd, splits three ways on aspect mode as chk2 does, inserting orb through Str
    ''' in the optKątowe case.
    ''' </summary>
    Private Sub chk10_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk10.MouseMove
    If tooltip = True Then
        If optŚlub.Checked = True Then
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne aspekty władcy Ascendentu z władcą Descendentu oraz Wenus i Jowisza do osi Asc-Dsc w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są znakowe, harmonijne i aplikacyjne aspekty władcy Ascendentu z władcą Descendentu oraz Wenus i Jowisza do osi Asc-Dsc od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne znakowe aspekty władcy Ascendentu z władcą Descendentu oraz Wenus i Jowisza do osi Asc-Dsc od 0 do 30°")
            End If
        ElseIf optSąd.Checked = True Then
            ' The optSąd wording compares the strength of two rulers and uses neither orb nor
            ' aspect mode.
            Me.ToolTip1.SetToolTip(chk10, "Okres, w którym władca Ascendentu jest silniejszy od władcy Descendentu.")
        ElseIf optDom.Checked = True Then
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne aspekty władcy Ascendentu z władcą 4 domu w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są znakowe, harmonijne i aplikacyjne aspekty władcy Ascendentu z władcą 4 domu od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne znakowe aspekty władcy Ascendentu z władcą 4 domu od 0 do 30°")
            End If
        ElseIf optAuto.Checked = True Then
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne aspekty władców 2 i 3 domu do Ascendentu w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są znakowe, harmonijne i aplikacyjne aspekty władców 2 i 3 domu do Ascendentu od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne znakowe aspekty władców 2 i 3 domu do Ascendentu od 0 do 30°")
            End If
        ElseIf optPrzeprowadzka.Checked = True Then
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne aspekty władcy Ascendentu do władcy 4 domu w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są znakowe, harmonijne i aplikacyjne aspekty władcy Ascendentu do władcy 4 domu od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne znakowe aspekty władcy Ascendentu do władcy 4 domu od 0 do 30°")
            End If
        ElseIf optFirma.Checked = True Then
            ' The optFirma texts add a conjunction of the MC ruler with the MC to the ruler
            ' aspects, in each of the three aspect modes.
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne aspekty władcy Ascendentu z władcą MC oraz koniunkcja władcy MC z MC w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są znakowe, harmonijne i aplikacyjne aspekty władcy Ascendentu z władcą MC oraz koniunkcja władcy MC z MC od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne znakowe aspekty władcy Ascendentu z władcą MC oraz koniunkcja władcy MC z MC od 0 do 30°")
            End If
        ElseIf optOperacja.Checked = True Then
            If optKątowe.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne aspekty do władcy Ascendentu lub do władcy 8 domu w zakresie" + Str(orb) + "°")
            ElseIf optAplikacyjne.Checked = True Then
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są znakowe, harmonijne i aplikacyjne aspekty do władcy Ascendentu lub do władcy 8 domu od 0 do 30°")
            Else
                Me.ToolTip1.SetToolTip(chk10, "Okres, w którym są harmonijne znakowe aspekty do władcy Ascendentu lub do władcy 8 domu od 0 do 30°")
            End If
        End If
        ' The flag is lowered whichever branch ran, so the text is not recomputed until the
        ' pointer re-enters or clicks.
        tooltip = False
    End If
End Sub

    ''' <summary>
    ''' Raises the shared flag, which stays True until one of the MouseMove handlers above clears
    ''' it.
    ''' </summary>
    Private Sub chk11_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk11.MouseDown
         tooltip = True
    End Sub

    ''' <summary>
    ''' Entering chk11 raises the same shared flag used by every other control in this class.
    ''' </summary>
    Private Sub chk11_MouseEnter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles chk11.MouseEnter
        tooltip = True
    End Sub
End Class
