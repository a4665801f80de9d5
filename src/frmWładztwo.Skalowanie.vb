' Lets the user pick a scheme for assigning planets to signs and edit planetary exaltations, and
' keeps the form's controls scaled to the main window. Four scheme buttons store a code in
' iDruk(9) and reload through WczytajWladztwo and wpiszPlanety. The planet buttons store their
' index in j, which the click handlers of the two extra exaltation boxes use to write a sign
' number into ds(3, ...) and a character of pla into a box. Each named text box copies its text
' into the matching element of txtDS1, txtDS2, txtDS3 or txtDS3a. On Resize the form fills
' frmAstrolog and, once blokuj is False, sets every listed control from the design-time values in
' the karta arrays times skalaX and skalaY. skalaFormy, zmianaRozmiaru and wejscie carry state
' between Resize, Deactivate and VisibleChanged, so that a rescale and the background swap happen
' only after lupka changes.
Partial Public Class frmWładztwo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True. While it is True, a Resize with lupka set runs the one-time setup, and neither
    ''' Resize handler moves or rescales any control; the karta-based rescale runs only once it is
    ''' False.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' Holds the value lupka had when the last rescale was marked finished or when the form was
    ''' last deactivated; Resize compares it with lupka to tell whether a rescale is still pending.
    ''' </summary>
    Dim skalaFormy As Boolean
    ''' <summary>
    ''' Set to 0 when VisibleChanged puts the sky image back and to 1 when it removes it. Resize
    ''' restores the image only while this is False, so a hidden form does not get its background
    ''' back from a late Resize.
    ''' </summary>
    Dim wejscie As Boolean
    ''' <summary>
    ''' Design-time left, width, top, height and font size of every scaled control. These are the
    ''' base that every rescale multiplies, so they are never overwritten by scaled values:
    ''' slots 0 to 72 the form's controls, 73 to 84 the planet buttons.
    ''' </summary>
    Dim kartaL(84) As Integer
    Dim kartaW(84) As Integer
    Dim kartaT(84) As Integer 'oryginalna skala, pozycja i rozmiar kontrolki na formie
    Dim kartaH(84) As Integer
    ''' <summary>
    ''' Fonts are rescaled by skalaY alone, so stretching the form only sideways widens the controls
    ''' but keeps the text size.
    ''' </summary>
    Dim kartaF(84) As Single

    ''' <summary>
    ''' MdiParent is assigned here and again during the first scaled Resize.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New, so that under Mono no window of the
        ' closed form is left over the settings form it returns to.
        Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Toggles an extra exaltation marker for sign 11; a read-only box ignores the click. A filled
    ''' box is cleared and its planet's ds(3, ...) entry reset to 0. An empty box takes the planet
    ''' chosen in j. Example: with j = 4, ds(3, 5) = 0 and txtDS310 already filled, the click sets
    ''' ds(3, 5) = 11 and writes the fifth character of pla here; if txtDS310 were empty, that
    ''' character would go into txtDS310 instead.
    ''' </summary>
    Private Sub txtDS3a10_Click(sender As Object, e As EventArgs) Handles txtDS3a10.Click
        If Not txtDS3a10.ReadOnly Then

            If txtDS3a10.Text <> "" Then
                ' Mid is 1-based, so planet i is character i + 1 of pla and column i + 1 of ds.
                ' Only an entry holding 11 whose character matches the box is cleared, and the
                ' search stops at the first such entry.
                For i As Byte = 0 To 11
                    If ds(3, i + 1) = 11 And txtDS3a10.Text = Mid(pla, i + 1, 1) Then ds(3, i + 1) = 0 : Exit For
                Next i
                txtDS3a10.Text = ""
            Else
                ' A positive entry means the planet already has a sign number, so the click warns
                ' that it is already exalted in another sign and changes nothing.
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Definiowanie wywyższenia planetarnego")
                    Exit Sub
                End If
                ' The main field of the sign is filled first; the extra box is used only when the
                ' main field already holds a planet.
                If txtDS310.Text = "" Then 'uzupełnienie pustego pola
                    ds(3, j + 1) = 11
                    txtDS310.Text = Mid(pla, j + 1, 1)
                    Exit Sub
                End If
                If txtDS3a10.Text = "" Then 'wpisanie ręczne
                    ds(3, j + 1) = 11
                    txtDS3a10.Text = Mid(pla, j + 1, 1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as the sign 11 box, but for sign 12: the entries it writes and clears hold 12,
    ''' and its main field is txtDS311.
    ''' </summary>
    Private Sub txtDS3a11_Click(sender As Object, e As EventArgs) Handles txtDS3a11.Click
        If Not txtDS3a11.ReadOnly Then

            If txtDS3a11.Text <> "" Then
                For i As Byte = 0 To 11
                    If ds(3, i + 1) = 12 And txtDS3a11.Text = Mid(pla, i + 1, 1) Then ds(3, i + 1) = 0 : Exit For
                Next i
                txtDS3a11.Text = ""
            Else
                If ds(3, j + 1) > 0 Then
                    MsgBox("Wpisywana planeta jest już wywyższona w innym znaku", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Definiowanie wywyższenia planetarnego")
                    Exit Sub
                End If
                If txtDS311.Text = "" Then 'uzupełnienie pustego pola
                    ds(3, j + 1) = 12
                    txtDS311.Text = Mid(pla, j + 1, 1)
                    Exit Sub
                End If
                If txtDS3a11.Text = "" Then 'wpisanie ręczne
                    ds(3, j + 1) = 12
                    txtDS3a11.Text = Mid(pla, j + 1, 1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of the four scheme handlers highlights its own button with wybraneDane only when
    ''' kolform is above 0, and resets the other three to the default color. It then stores its code
    ''' in iDruk(9): traditional 0, double 1, single 2, own 3. After that it reloads through
    ''' WczytajWladztwo and wpiszPlanety.
    ''' </summary>
    Private Sub optPojedyncze_Click(sender As Object, e As EventArgs) Handles optPojedyncze.Click
        If kolform > 0 Then
            optPojedyncze.BackColor = wybraneDane
        Else
            optPojedyncze.BackColor = Control.DefaultBackColor
        End If
        optTradycyjne.BackColor = Control.DefaultBackColor
        optWłasne.BackColor = Control.DefaultBackColor
        optPodwójne.BackColor = Control.DefaultBackColor

        iDruk(9) = 2
        Call WczytajWladztwo()
        wpiszPlanety()
    End Sub

    Private Sub optPodwójne_Click(sender As Object, e As EventArgs) Handles optPodwójne.Click
        If kolform > 0 Then
            optPodwójne.BackColor = wybraneDane
        Else
            optPodwójne.BackColor = Control.DefaultBackColor
        End If
        optTradycyjne.BackColor = Control.DefaultBackColor
        optPojedyncze.BackColor = Control.DefaultBackColor
        optWłasne.BackColor = Control.DefaultBackColor

        iDruk(9) = 1
        Call WczytajWladztwo()
        wpiszPlanety()
    End Sub

    Private Sub optTradycyjne_Click(sender As Object, e As EventArgs) Handles optTradycyjne.Click
        If kolform > 0 Then
            optTradycyjne.BackColor = wybraneDane
        Else
            optTradycyjne.BackColor = Control.DefaultBackColor
        End If
        optWłasne.BackColor = Control.DefaultBackColor
        optPojedyncze.BackColor = Control.DefaultBackColor
        optPodwójne.BackColor = Control.DefaultBackColor

        iDruk(9) = 0
        Call WczytajWladztwo()
        wpiszPlanety()
    End Sub

    Private Sub optWłasne_Click(sender As Object, e As EventArgs) Handles optWłasne.Click
        If kolform > 0 Then
            optWłasne.BackColor = wybraneDane
        Else
            optWłasne.BackColor = Control.DefaultBackColor
        End If
        optTradycyjne.BackColor = Control.DefaultBackColor
        optPojedyncze.BackColor = Control.DefaultBackColor
        optPodwójne.BackColor = Control.DefaultBackColor

        iDruk(9) = 3
        Call WczytajWladztwo()
        wpiszPlanety()
        ' Only the own-scheme handler enables the planet frame and its two labels. None of the
        ' other three handlers here change them. The integer 1 converts to True.
        fraPlanety.Enabled = 1
        lblText.Enabled = 1
        lblUwaga.Enabled = 1
    End Sub

    ''' <summary>
    ''' Each planet button writes its index into j only when it becomes checked. The unchecking of
    ''' the previously selected button therefore cannot overwrite the new choice.
    ''' </summary>
    Private Sub optPlaneta0_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta0.CheckedChanged
        If optPlaneta0.Checked Then j = 0
    End Sub

    Private Sub optPlaneta1_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta1.CheckedChanged
        If optPlaneta1.Checked Then j = 1
    End Sub

    Private Sub optPlaneta2_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta2.CheckedChanged
        If optPlaneta2.Checked Then j = 2
    End Sub

    Private Sub optPlaneta3_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta3.CheckedChanged
        If optPlaneta3.Checked Then j = 3
    End Sub

    Private Sub optPlaneta4_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta4.CheckedChanged
        If optPlaneta4.Checked Then j = 4
    End Sub

    Private Sub optPlaneta5_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta5.CheckedChanged
        If optPlaneta5.Checked Then j = 5
    End Sub

    Private Sub optPlaneta6_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta6.CheckedChanged
        If optPlaneta6.Checked Then j = 6
    End Sub

    Private Sub optPlaneta7_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta7.CheckedChanged
        If optPlaneta7.Checked Then j = 7
    End Sub

    Private Sub optPlaneta8_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta8.CheckedChanged
        If optPlaneta8.Checked Then j = 8
    End Sub

    Private Sub optPlaneta9_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta9.CheckedChanged
        If optPlaneta9.Checked Then j = 9
    End Sub

    Private Sub optPlaneta10_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta10.CheckedChanged
        If optPlaneta10.Checked Then j = 10
    End Sub

    Private Sub optPlaneta11_CheckedChanged(sender As Object, e As EventArgs) Handles optPlaneta11.CheckedChanged
        If optPlaneta11.Checked Then j = 11
    End Sub


    ''' <summary>
    ''' Mirrors the named box into element 0 of txtDS1. The 48 TextChanged handlers that follow do
    ''' the same for indices 0 to 11 of txtDS1, txtDS2, txtDS3 and txtDS3a, so code that works
    ''' through those arrays sees what the user typed.
    ''' </summary>
    Private Sub txtDS10_TextChanged(sender As Object, e As EventArgs) Handles txtDS10.TextChanged
        txtDS1(0).Text = txtDS10.Text
    End Sub

    Private Sub txtDS11_TextChanged(sender As Object, e As EventArgs) Handles txtDS11.TextChanged
        txtDS1(1).Text = txtDS11.Text
    End Sub

    Private Sub txtDS12_TextChanged(sender As Object, e As EventArgs) Handles txtDS12.TextChanged
        txtDS1(2).Text = txtDS12.Text
    End Sub

    Private Sub txtDS13_TextChanged(sender As Object, e As EventArgs) Handles txtDS13.TextChanged
        txtDS1(3).Text = txtDS13.Text
    End Sub

    Private Sub txtDS14_TextChanged(sender As Object, e As EventArgs) Handles txtDS14.TextChanged
        txtDS1(4).Text = txtDS14.Text
    End Sub

    Private Sub txtDS15_TextChanged(sender As Object, e As EventArgs) Handles txtDS15.TextChanged
        txtDS1(5).Text = txtDS15.Text
    End Sub

    Private Sub txtDS16_TextChanged(sender As Object, e As EventArgs) Handles txtDS16.TextChanged
        txtDS1(6).Text = txtDS16.Text
    End Sub

    Private Sub txtDS17_TextChanged(sender As Object, e As EventArgs) Handles txtDS17.TextChanged
        txtDS1(7).Text = txtDS17.Text
    End Sub

    Private Sub txtDS18_TextChanged(sender As Object, e As EventArgs) Handles txtDS18.TextChanged
        txtDS1(8).Text = txtDS18.Text
    End Sub

    Private Sub txtDS19_TextChanged(sender As Object, e As EventArgs) Handles txtDS19.TextChanged
        txtDS1(9).Text = txtDS19.Text
    End Sub

    Private Sub txtDS110_TextChanged(sender As Object, e As EventArgs) Handles txtDS110.TextChanged
        txtDS1(10).Text = txtDS110.Text
    End Sub

    Private Sub txtDS111_TextChanged(sender As Object, e As EventArgs) Handles txtDS111.TextChanged
        txtDS1(11).Text = txtDS111.Text
    End Sub

    ''' <summary>
    ''' The same mirroring for txtDS2, one handler per index 0 to 11.
    ''' </summary>
    Private Sub txtDS20_TextChanged(sender As Object, e As EventArgs) Handles txtDS20.TextChanged
        txtDS2(0).Text = txtDS20.Text
    End Sub

    Private Sub txtDS21_TextChanged(sender As Object, e As EventArgs) Handles txtDS21.TextChanged
        txtDS2(1).Text = txtDS21.Text
    End Sub

    Private Sub txtDS22_TextChanged(sender As Object, e As EventArgs) Handles txtDS22.TextChanged
        txtDS2(2).Text = txtDS22.Text
    End Sub

    Private Sub txtDS23_TextChanged(sender As Object, e As EventArgs) Handles txtDS23.TextChanged
        txtDS2(3).Text = txtDS23.Text
    End Sub

    Private Sub txtDS24_TextChanged(sender As Object, e As EventArgs) Handles txtDS24.TextChanged
        txtDS2(4).Text = txtDS24.Text
    End Sub

    Private Sub txtDS25_TextChanged(sender As Object, e As EventArgs) Handles txtDS25.TextChanged
        txtDS2(5).Text = txtDS25.Text
    End Sub

    Private Sub txtDS26_TextChanged(sender As Object, e As EventArgs) Handles txtDS26.TextChanged
        txtDS2(6).Text = txtDS26.Text
    End Sub

    Private Sub txtDS27_TextChanged(sender As Object, e As EventArgs) Handles txtDS27.TextChanged
        txtDS2(7).Text = txtDS27.Text
    End Sub

    Private Sub txtDS28_TextChanged(sender As Object, e As EventArgs) Handles txtDS28.TextChanged
        txtDS2(8).Text = txtDS28.Text
    End Sub

    Private Sub txtDS29_TextChanged(sender As Object, e As EventArgs) Handles txtDS29.TextChanged
        txtDS2(9).Text = txtDS29.Text
    End Sub

    Private Sub txtDS210_TextChanged(sender As Object, e As EventArgs) Handles txtDS210.TextChanged
        txtDS2(10).Text = txtDS210.Text
    End Sub

    Private Sub txtDS211_TextChanged(sender As Object, e As EventArgs) Handles txtDS211.TextChanged
        txtDS2(11).Text = txtDS211.Text
    End Sub

    ''' <summary>
    ''' The same mirroring for txtDS3, one handler per index 0 to 11.
    ''' </summary>
    Private Sub txtDS30_TextChanged(sender As Object, e As EventArgs) Handles txtDS30.TextChanged
        txtDS3(0).Text = txtDS30.Text
    End Sub

    Private Sub txtDS31_TextChanged(sender As Object, e As EventArgs) Handles txtDS31.TextChanged
        txtDS3(1).Text = txtDS31.Text
    End Sub

    Private Sub txtDS32_TextChanged(sender As Object, e As EventArgs) Handles txtDS32.TextChanged
        txtDS3(2).Text = txtDS32.Text
    End Sub

    Private Sub txtDS33_TextChanged(sender As Object, e As EventArgs) Handles txtDS33.TextChanged
        txtDS3(3).Text = txtDS33.Text
    End Sub

    Private Sub txtDS34_TextChanged(sender As Object, e As EventArgs) Handles txtDS34.TextChanged
        txtDS3(4).Text = txtDS34.Text
    End Sub

    Private Sub txtDS35_TextChanged(sender As Object, e As EventArgs) Handles txtDS35.TextChanged
        txtDS3(5).Text = txtDS35.Text
    End Sub

    Private Sub txtDS36_TextChanged(sender As Object, e As EventArgs) Handles txtDS36.TextChanged
        txtDS3(6).Text = txtDS36.Text
    End Sub

    Private Sub txtDS37_TextChanged(sender As Object, e As EventArgs) Handles txtDS37.TextChanged
        txtDS3(7).Text = txtDS37.Text
    End Sub

    Private Sub txtDS38_TextChanged(sender As Object, e As EventArgs) Handles txtDS38.TextChanged
        txtDS3(8).Text = txtDS38.Text
    End Sub

    Private Sub txtDS39_TextChanged(sender As Object, e As EventArgs) Handles txtDS39.TextChanged
        txtDS3(9).Text = txtDS39.Text
    End Sub

    Private Sub txtDS310_TextChanged(sender As Object, e As EventArgs) Handles txtDS310.TextChanged
        txtDS3(10).Text = txtDS310.Text
    End Sub

    Private Sub txtDS311_TextChanged(sender As Object, e As EventArgs) Handles txtDS311.TextChanged
        txtDS3(11).Text = txtDS311.Text
    End Sub


    ''' <summary>
    ''' The same mirroring for txtDS3a; indices 10 and 11 are handled further down.
    ''' </summary>
    Private Sub txtDS3a0_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a0.TextChanged
        txtDS3a(0).Text = txtDS3a0.Text
    End Sub

    Private Sub txtDS3a1_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a1.TextChanged
        txtDS3a(1).Text = txtDS3a1.Text
    End Sub

    Private Sub txtDS3a2_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a2.TextChanged
        txtDS3a(2).Text = txtDS3a2.Text
    End Sub

    Private Sub txtDS3a3_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a3.TextChanged
        txtDS3a(3).Text = txtDS3a3.Text
    End Sub

    Private Sub txtDS3a4_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a4.TextChanged
        txtDS3a(4).Text = txtDS3a4.Text
    End Sub

    Private Sub txtDS3a5_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a5.TextChanged
        txtDS3a(5).Text = txtDS3a5.Text
    End Sub

    Private Sub txtDS3a6_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a6.TextChanged
        txtDS3a(6).Text = txtDS3a6.Text
    End Sub

    Private Sub txtDS3a7_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a7.TextChanged
        txtDS3a(7).Text = txtDS3a7.Text
    End Sub

    Private Sub txtDS3a8_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a8.TextChanged
        txtDS3a(8).Text = txtDS3a8.Text
    End Sub

    Private Sub txtDS3a9_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a9.TextChanged
        txtDS3a(9).Text = txtDS3a9.Text
    End Sub

    Private Sub optPojedyncze_CheckedChanged(sender As Object, e As EventArgs) Handles optPojedyncze.CheckedChanged
    End Sub

    Private Sub optWłasne_CheckedChanged(sender As Object, e As EventArgs) Handles optWłasne.CheckedChanged
    End Sub

    Private Sub txtDS3a10_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a10.TextChanged
        txtDS3a(10).Text = txtDS3a10.Text
    End Sub

    Private Sub txtDS3a11_TextChanged(sender As Object, e As EventArgs) Handles txtDS3a11.TextChanged
        txtDS3a(11).Text = txtDS3a11.Text
    End Sub

    Private Sub frmWładztwo_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The order must match the karta slots: index i here is scaled from kartaL(i) to
        ' kartaF(i). Inserting or reordering a control would move every later control onto another
        ' control's stored geometry.
        Dim kontrolki() As Control = {lblZnakZod, lblZZ0, lblZZ1, lblZZ2, lblZZ3, lblZZ4, lblZZ5, lblZZ6, lblZZ7, lblZZ8, lblZZ9, lblZZ10, lblZZ11,
                                      lblPlanWład,
                                      txtDS10, txtDS11, txtDS12, txtDS13, txtDS14, txtDS15, txtDS16, txtDS17, txtDS18, txtDS19, txtDS110, txtDS111,
                                      txtDS20, txtDS21, txtDS22, txtDS23, txtDS24, txtDS25, txtDS26, txtDS27, txtDS28, txtDS29, txtDS210, txtDS211,
                                      lblPlanWyw,
                                      txtDS30, txtDS31, txtDS32, txtDS33, txtDS34, txtDS35, txtDS36, txtDS37, txtDS38, txtDS39, txtDS310, txtDS311,
                                      txtDS3a0, txtDS3a1, txtDS3a2, txtDS3a3, txtDS3a4, txtDS3a5, txtDS3a6, txtDS3a7, txtDS3a8, txtDS3a9, txtDS3a10, txtDS3a11,
                                      lblWładztwo, optPojedyncze, optPodwójne, optTradycyjne, optWłasne, fraPlanety, lblText, lblUwaga, cmdAnuluj, cmdOK}

        ' VisibleChanged reads this value to decide whether to restore or remove the background
        ' image.
        forma = "Władztwo"
        ' Pins the form at the origin, with its width 20 and its height 43 less than frmAstrolog.
        Left = 0 : Top = 0 : Width = frmAstrolog.Width - 20 : Height = frmAstrolog.Height - 43
        ' With lupka on, the scales are the form size divided by 990 and 667, and skalaF takes the
        ' smaller one. Example: a width of 1485 and a height of 1000 give skalaX 1.5, skalaY about
        ' 1.499 and skalaF about 1.499. With lupka off, both scales are 1.
        If lupka Then skalaX = Width / 990 : skalaY = Height / 667 : If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX Else skalaX = 1 : skalaY = 1

        ' The one-time setup runs before any rescale. It sets the main form's Opacity to 0, starts
        ' its Timer1 with wyrazOpa set to "startResize", and fills the planets through
        ' inicjujPlanety, wpiszPlanety and wczytajWładztwoLocal.
        If blokuj And lupka Then 'pierwszorazowe rozciągnięcie formy
            MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            inicjujPlanety()
            wpiszPlanety()
            wczytajWładztwoLocal()
        End If

        ' True when lupka has changed since skalaFormy was recorded, meaning a rescale is still
        ' pending.
        zmianaRozmiaru = lupka <> skalaFormy  'Dodana zmiana rozmiaru formy aby poprawnie działała zmiana koloru tła.

        ' At scale 1 with lupka on and a change pending, the background image is only removed and
        ' no control is touched.
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing
        Else 'rozpoczęcie bloku usuwania tła, jeżeli skalaX i Y ustawione na 1 w celu wyświetlenia formy do projektowania

            ' Nothing is done when either scale is 0, or when lupka still equals skalaFormy and no
            ' change is pending. Every other case falls into the rescale branch below.
            If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And Not zmianaRozmiaru) Then 'może wyrzucić błąd przy obniżaniu rozdzielczości ekranu. Dotychczas nie zaszedł.
            Else 'rozpoczęcie blopku wywoływanego po utracie focusa (po przesunięciu suwaka skalowania na belce u góry formy aktywnej) w celu rozciągnięcia kontrolek
                ' The image is dropped during a rescale unless the chosen background is the 64,
                ' 64, 64 gray; with that gray, VisibleChanged has already removed it.
                If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then Me.BackgroundImage = Nothing

                If blokuj = False Then
                    ' Assigning the Double products to the Integer properties rounds them half to
                    ' even. Example: kartaL 100 and kartaW 75 at skalaX 1.5 give a Left of 150 and
                    ' a Width of 112.
                    For i As Int16 = 0 To 72
                        kontrolki(i).Left = kartaL(i) * skalaX : kontrolki(i).Top = kartaT(i) * skalaY : kontrolki(i).Width = kartaW(i) * skalaX : kontrolki(i).Height = kartaH(i) * skalaY
                        ' The font size is kartaF times skalaY, so a design size of 9 at skalaY
                        ' 1.5 becomes 13.5. The old font is disposed unless it is the very Font
                        ' object of the parent, because a font inherited from the parent is shared
                        ' with it and other controls.
                        Dim staryFont As Font = kontrolki(i).Font
                        kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
                        If staryFont IsNot kontrolki(i).Parent.Font Then staryFont.Dispose()
                    Next
                End If


                ' The sky image comes back only when both scales are 1 or both are above 1, the
                ' background is not the gray, and the form has not been left.
                If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or (skalaX > 1 And skalaY > 1)) And wejscie = False Then Me.BackgroundImage = My.Resources.niebo3
                ' Only in those same scale cases is the rescale marked finished, by clearing
                ' zmianaRozmiaru and recording lupka. With skalaX 1.2 and skalaY 0.9 nothing is
                ' recorded, so the next Resize rescales again.
                If skalaX = 1 And skalaY = 1 Or (skalaX > 1 And skalaY > 1) Then  'zmiana wysokości i szerokości. Usuwanie tła.
                    zmianaRozmiaru = False
                    skalaFormy = lupka
                End If
            End If 'koniec WH (wywyższeń i Władztw)

        End If

    End Sub 'frmWładztwo_Resize

    ''' <summary>
    ''' Raised when the form's loop resizes fraPlanety, at index 68 of its list, so the planet
    ''' buttons inside follow with the same skalaX and skalaY; planet button i uses slot i + 73.
    ''' Parent.Font here is the frame's font, which that loop may have just replaced.
    ''' </summary>
    Private Sub fraPlanety_Resize(sender As Object, e As EventArgs) Handles fraPlanety.Resize
        Dim kontrolki() As Control = {optPlaneta0, optPlaneta1, optPlaneta2, optPlaneta3, optPlaneta4, optPlaneta5, optPlaneta6, optPlaneta7, optPlaneta8, optPlaneta9, optPlaneta10, optPlaneta11}
        If blokuj = False Then
            For i As Int16 = 0 To 11
                kontrolki(i).Left = kartaL(i + 73) * skalaX : kontrolki(i).Top = kartaT(i + 73) * skalaY : kontrolki(i).Width = kartaW(i + 73) * skalaX
                kontrolki(i).Height = kartaH(i + 73) * skalaY
                Dim staryFont As Font = kontrolki(i).Font
                kontrolki(i).Font = New Font(kontrolki(i).Font.Name, kartaF(i + 73) * skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
                If staryFont IsNot kontrolki(i).Parent.Font Then staryFont.Dispose()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Recording lupka on deactivation means a later Resize counts as pending only if lupka changes
    ''' while the form is inactive.
    ''' </summary>
    Private Sub frmWładztwo_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

    ''' <summary>
    ''' The first rule runs when the form is shown as the current form and the background is not the
    ''' gray: it puts the sky image back and clears wejscie. The second rule runs when the form is
    ''' hidden after another form took over with lupka on, or whenever the gray is chosen: it drops
    ''' the image and sets wejscie.
    ''' </summary>
    Private Sub frmWładztwo_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And forma = "Władztwo" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo3 : wejscie = 0 'Wejscie czy główny kod powyżej się wykonuje przy wczytaniu formy
        If (lupka And forma <> "Władztwo" And Me.Visible = 0) Or wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing : wejscie = 1 'Wyjscie z formy, czyli zmiana obszaru roboczego i wymiarów formy
    End Sub
End Class
