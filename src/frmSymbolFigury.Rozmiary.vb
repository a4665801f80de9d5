' Shows a fixed set of 94 picture boxes, two labels and an exit button, and keeps them scaled to
' the window size inside the frmAstrolog parent. On first load or first zoomed resize,
' wczytajFiguryLocal records each control's original bounds (and font size for the last three)
' into the karta arrays, and blokuj then stays False. Resize multiplies those stored values by
' skalaX and skalaY, derived from a 990 by 667 base, but only when lupka differs from skalaFormy.
' Activated, Load and Deactivate reset skalaFormy or the scales, and VisibleChanged and Resize set
' or clear the background image through the wejscie flag.
Partial Public Class frmSymbolFigury
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True until the original layout has been captured; Resize must not scale from the still-empty
    ''' arrays before then.
    ''' </summary>
    Private blokuj As Boolean = True
    Private skalaFormy As Boolean
    ''' <summary>
    ''' Set True when the background is cleared on hiding or on the grey theme; while True, Resize
    ''' does not restore the sky image.
    ''' </summary>
    Private wejscie As Boolean

    ''' <summary>
    ''' One slot per control, indexed by position in the figury array, so both copies of that array
    ''' must list controls in the same order.
    ''' </summary>
    Private kartaL(93) As Integer
    Private kartaW(93) As Integer
    Private kartaT(93) As Integer
    Private kartaH(93) As Integer
    ''' <summary>
    ''' Only indices 91 to 93 (lblDuże, lblMałe, cmdExit) get a font size; the picture boxes leave
    ''' their slots at zero.
    ''' </summary>
    Private kartaF(93) As Single

    Private Sub wczytajFiguryLocal()
        Dim figury() As Control = _
        {picStella1, picStella2, picStella3, picWachlarz1, picWachlarz2, picWachlarz3, picWachlarz4, _
            picTrojkatDynamiczny1, picTrojkatDynamiczny2, picTrojkatDynamiczny3, _
            picTrapez1, picTrapez2, picTrapez3, picTrapez4, _
            picPółkrzyż1, picPółkrzyż2, picPółkrzyż3, _
            picKrzyż1, picKrzyż2, picKrzyż3, picKrzyż4, _
            picWielkiTrygon1, picWielkiTrygon2, picWielkiTrygon3, _
            picPalecBoży1, picPalecBoży2, picPalecBoży3, _
            picBumerang1, picBumerang2, picBumerang3, picBumerang4, _
            picLatawiec1, picLatawiec2, picLatawiec3, picLatawiec4, _
            picWielkiSekstyl1, picWielkiSekstyl2, picWielkiSekstyl3, picWielkiSekstyl4, _
            picWielkiSekstyl5, picWielkiSekstyl6, _
            picMistycznyProstokat1, picMistycznyProstokat2, picMistycznyProstokat3, _
            picMistycznyProstokat4, _
            picTrojkatSyntetyczny1, picTrojkatSyntetyczny2, picTrojkatSyntetyczny3, _
            picBisekstyl1, picBisekstyl2, picBisekstyl3, _
            picPalecDiabla1, picPalecDiabla2, picPalecDiabla3, _
            picTrojkatTworczy1, picTrojkatTworczy2, picTrojkatTworczy3, _
            picStatek1, picStatek2, picStatek3, picLodz1, picLodz2, picLodz3, _
            picPudlo1, picPudlo2, picPudlo3, picPudlo4, _
            picPetla1, picPetla2, picPetla3, picZamek1, picZamek2, picZamek3, _
            picWieniec1, picWieniec2, picWieniec3, picWieniec4, picWieniec5, _
            picKlatka1, picKlatka2, picKlatka3, picKlatka4, picKlatka5, picKlatka6, _
            picKlatka7, picKlatka8, picKlatka9, _
            picTwardy1, picTwardy2, picTwardy3, picTwardy4, lblDuże, lblMałe, cmdExit}
        ' The capture runs once, so later calls cannot overwrite the original layout with an
        ' already scaled one.
        If blokuj = True Then
            For i As Short = 0 To 93
                kartaL(i) = figury(i).Left
                kartaT(i) = figury(i).Top
                kartaW(i) = figury(i).Width
                kartaH(i) = figury(i).Height
                If i > 90 Then kartaF(i) = figury(i).Font.Size
            Next
            blokuj = False
        End If
    End Sub

    Private Sub frmSymbolFigury_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Left = 0 : Me.Top = 0
        Forma = "SymbolF"
        If lupka = False Then
            frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        End If
        ' With the parent forced to 1010 by 710, the form becomes 990 by 667, giving skalaX =
        ' skalaY = 1.
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        skalaX = Me.Width / 990
        skalaY = Me.Height / 667
        ' skalaF takes the smaller factor; at 1188 by 667 skalaX is 1.2 and skalaY 1, so skalaF is
        ' 1.
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmSymbolFigury_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        ' The grey theme drops the background image; any other theme keeps it and sets a dark blue
        ' back colour.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing _
        Else Me.BackColor = Color.FromArgb(16, 16, 32)
        Forma = "SymbolF" : Horoskop = "pomoc" : skalaFormy = lupka
        If blokuj = True Then
            wyrazOpa = "start"
            ' Hides the parent and starts its timer with wyrazOpa set to "start", before the
            ' layout is captured.
            frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
            wczytajFiguryLocal()
        End If
    End Sub

    Private Sub frmSymbolFigury_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        rysujOrbity(e.Graphics)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmAstrolog.Hide()
        Me.Close()
        wczytajMenu(1)
    End Sub

    Private Sub frmSymbolFigury_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim figury() As Control = _
        {picStella1, picStella2, picStella3, picWachlarz1, picWachlarz2, picWachlarz3, picWachlarz4, _
            picTrojkatDynamiczny1, picTrojkatDynamiczny2, picTrojkatDynamiczny3, _
            picTrapez1, picTrapez2, picTrapez3, picTrapez4, _
            picPółkrzyż1, picPółkrzyż2, picPółkrzyż3, _
            picKrzyż1, picKrzyż2, picKrzyż3, picKrzyż4, _
            picWielkiTrygon1, picWielkiTrygon2, picWielkiTrygon3, _
            picPalecBoży1, picPalecBoży2, picPalecBoży3, _
            picBumerang1, picBumerang2, picBumerang3, picBumerang4, _
            picLatawiec1, picLatawiec2, picLatawiec3, picLatawiec4, _
            picWielkiSekstyl1, picWielkiSekstyl2, picWielkiSekstyl3, picWielkiSekstyl4, _
            picWielkiSekstyl5, picWielkiSekstyl6, _
            picMistycznyProstokat1, picMistycznyProstokat2, picMistycznyProstokat3, _
            picMistycznyProstokat4, _
            picTrojkatSyntetyczny1, picTrojkatSyntetyczny2, picTrojkatSyntetyczny3, _
            picBisekstyl1, picBisekstyl2, picBisekstyl3, _
            picPalecDiabla1, picPalecDiabla2, picPalecDiabla3, _
            picTrojkatTworczy1, picTrojkatTworczy2, picTrojkatTworczy3, _
            picStatek1, picStatek2, picStatek3, picLodz1, picLodz2, picLodz3, _
            picPudlo1, picPudlo2, picPudlo3, picPudlo4, _
            picPetla1, picPetla2, picPetla3, picZamek1, picZamek2, picZamek3, _
            picWieniec1, picWieniec2, picWieniec3, picWieniec4, picWieniec5, _
            picKlatka1, picKlatka2, picKlatka3, picKlatka4, picKlatka5, picKlatka6, _
            picKlatka7, picKlatka8, picKlatka9, _
            picTwardy1, picTwardy2, picTwardy3, picTwardy4, lblDuże, lblMałe, cmdExit}

        Forma = "SymbolF"
        If lupka = True Then
            skalaX = Me.Width / 990 : skalaY = Me.Height / 667
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else : skalaX = 1 : skalaY = 1
        End If
        ' A form first sized while zoomed captures its layout here rather than in Load.
        If blokuj = True And lupka = True Then
            Me.MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
            wczytajFiguryLocal()
        End If
        ' zmianaRozmiaru is True only when lupka differs from the value recorded in skalaFormy.
        If lupka <> skalaFormy Then zmianaRozmiaru = True Else zmianaRozmiaru = False

        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing : Exit Sub
        End If
        ' And binds tighter than Or, so this also exits whenever lupka equals skalaFormy; an
        ' ordinary resize with lupka unchanged leaves the controls as they are.
        If skalaX = 0 Or skalaY = 0 Or skalaFormy = lupka And zmianaRozmiaru = False Then Exit Sub

        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then Me.BackgroundImage = Nothing
        ' In zoom mode every control is hidden first, then shown again one at a time in the loop
        ' below.
        If lupka = True Then
            For i As Short = 0 To 93
                figury(i).Visible = False
            Next i
        End If
        If blokuj = True Then Exit Sub
        For i As Short = 0 To 93
            figury(i).Visible = True
            ' Assigning the scaled value to an Integer property rounds it; a width of 100 at
            ' skalaX 1.25 becomes 125.
            figury(i).Width = kartaW(i) * skalaX
            figury(i).Height = kartaH(i) * skalaY
            ' In zoom mode the first 30 controls are resized but keep their current position; the
            ' rest are resized and moved.
            If i > 29 Or lupka = False Then
                figury(i).Left = kartaL(i) * skalaX : figury(i).Top = kartaT(i) * skalaY
                ' Fonts scale by skalaY only, so a 9-point label at skalaY 1.5 becomes 13.5
                ' points.
                If i > 90 Then figury(i).Font = New System.Drawing.Font(figury(i).Font.Name, _
                                kartaF(i) * skalaY, figury(i).Font.Style, figury(i).Font.Unit)
            End If
            If lupka = True Then figury(i).Refresh()
        Next
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        ' The sky image is restored only when neither axis shrank (both 1 or both above 1) and the
        ' form was not left hidden with the image cleared.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) _
        And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And wejscie = False Then
            Me.BackgroundImage = My.Resources.niebo0
        End If
        ' After a shrink skalaFormy is left unchanged, so the next resize repeats the layout pass.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
            zmianaRozmiaru = False : skalaFormy = lupka
        End If
    End Sub

    Private Sub frmSymbolFigury_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And Forma = "SymbolF" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo0 : wejscie = False : Exit Sub
        End If
        ' And binds tighter than Or: the image is cleared either when hidden in zoom mode while
        ' another form is current, or always on the grey theme.
        If lupka = True And Forma <> "SymbolF" And Me.Visible = False Or _
        wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing : wejscie = True
        End If
    End Sub

    Private Sub frmSymbolFigury_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Recording lupka here means that coming back with the same zoom setting skips rescaling
        ' in Resize.
        skalaFormy = lupka
    End Sub
End Class
