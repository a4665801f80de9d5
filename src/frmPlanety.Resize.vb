' Rescales and repositions the controls inside each frame of the planets form whenever that frame
' is resized, and swaps the form's background as it is shown or hidden. Each frame handler pairs
' its controls, in array order, with consecutive slots of the shared kartaL, kartaT, kartaW,
' kartaH and kartaF tables and multiplies them by the global Deklar.skalaX and Deklar.skalaY
' factors. The frames use slots 23 to 136 with no overlap. Every handler except
' fraElementRadix_Resize does nothing while blokuj is True, so blokuj must be cleared before a
' resize is expected to take effect.
Partial Public Class frmPlanety
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared here so that fraWektor_Resize can include it; it takes the fifth fraWektor slot,
    ''' 41.
    ''' </summary>
    Public WithEvents lblWektor As System.Windows.Forms.Label

    Private Sub frmPlanety_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The sky image is used only when the form is visible, the current form is "Planety",
        ' kolform is below 3 and the dark grey (64,64,64) theme is not selected; wejscie is set to
        ' the opposite of whether an image is shown.
        If Me.Visible = True And Deklar.forma = "Planety" And Deklar.kolform < 3 And Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            'tło krajobrazu
            Me.BackgroundImage = My.Resources.niebo
            wejscie = False
        ElseIf Deklar.lupka = True And Deklar.forma <> "Planety" And Me.Visible = False Or Deklar.wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    Private Sub chkPlanetoidy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPlanetoidy.CheckedChanged
        ' Gold marks the asteroid option only when it is both checked and usable; otherwise it
        ' takes the theme's text colour, so a disabled but checked box does not look active.
        If chkPlanetoidy.Checked = True And chkPlanetoidy.Enabled = True Then
            chkPlanetoidy.ForeColor = Color.Gold
        Else
            chkPlanetoidy.ForeColor = Deklar.wybraneTlo_tekst
        End If
    End Sub

    Private Sub chkPlanetoidy_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPlanetoidy.EnabledChanged
        ' Enabling the box again leaves the theme colour in place; it turns gold again only on the
        ' next CheckedChanged.
        If chkPlanetoidy.Enabled = False Then chkPlanetoidy.ForeColor = Deklar.wybraneTlo_tekst
    End Sub

    Private Sub fraElementRadix_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraElementRadix.Resize
        ' Unlike the other frames, this one takes positions from literal design values and ignores
        ' blokuj. With skalaX = 2 and skalaY = 1.5, optPlanetaRadix ends up at Left 34, Top 42,
        ' 234 wide and 33 high.
        optPlanetaRadix.Left = 17 * Deklar.skalaX : optPlanetaRadix.Top = 28 * Deklar.skalaY : optPlanetaRadix.Width = 117 * Deklar.skalaX : optPlanetaRadix.Height = 22 * Deklar.skalaY
        ' The font is rebuilt at 12 points times skalaY, which is 18 for skalaY = 1.5. Name, style
        ' and unit are carried over.
        optPlanetaRadix.Font = New System.Drawing.Font(optPlanetaRadix.Font.Name, 12 * Deklar.skalaY, optPlanetaRadix.Font.Style, optPlanetaRadix.Font.Unit)
        optWierzcholekDomu.Left = 17 * Deklar.skalaX : optWierzcholekDomu.Top = 50 * Deklar.skalaY : optWierzcholekDomu.Width = 154 * Deklar.skalaX : optWierzcholekDomu.Height = 22 * Deklar.skalaY
        optWierzcholekDomu.Font = New System.Drawing.Font(optWierzcholekDomu.Font.Name, 12 * Deklar.skalaY, optWierzcholekDomu.Font.Style, optWierzcholekDomu.Font.Unit)
        optPunktEkliptyki.Left = 17 * Deklar.skalaX : optPunktEkliptyki.Top = 72 * Deklar.skalaY : optPunktEkliptyki.Width = 125 * Deklar.skalaX : optPunktEkliptyki.Height = 22 * Deklar.skalaY
        optPunktEkliptyki.Font = New System.Drawing.Font(optPunktEkliptyki.Font.Name, 12 * Deklar.skalaY, optPunktEkliptyki.Font.Style, optPunktEkliptyki.Font.Unit)
    End Sub

    Private Sub fraPrezentacjaTabelaryczna_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPrezentacjaTabelaryczna.Resize
        ' blokuj suppresses the layout, which keeps resize events fired mid-setup from applying
        ' the table values.
        If blokuj = True Then Exit Sub
        ' The array order is the slot order: optWierszowa uses slot 23 and chkLinieAspektów uses
        ' slot 28.
        Dim opisy() As Control = {optWierszowa, optMinutowa, optKolumnowa, chkAspektDomy, chkDomyRadix, chkLinieAspektów} : Dim i As Int16
        For i = 0 To 5
            ' Each control's design rectangle is scaled on its own, so relative placement inside
            ' the frame is kept at any scale factor.
            opisy(i).Left = kartaL(i + 23) * Deklar.skalaX : opisy(i).Top = kartaT(i + 23) * Deklar.skalaY : opisy(i).Width = kartaW(i + 23) * Deklar.skalaX : opisy(i).Height = kartaH(i + 23) * Deklar.skalaY
            ' kartaF holds the design font size, so text grows with vertical scale and not with
            ' horizontal scale.
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 23) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

    Private Sub fraPrezentacjaGraficzna_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPrezentacjaGraficzna.Resize
        If blokuj = True Then Exit Sub
        ' These eight controls take slots 29 to 36; optPlanetydoElementRadix, last, takes slot 36.
        Dim opisy() As Control = {optAsc, optMC, optPlanetyWybranedoRadix, chkPlanetyRadix, chkOpisy, chkOrb, optPlanetaWybranadoRadix, optPlanetydoElementRadix} : Dim i As Int16
        ' The loop bound must stay equal to the array length minus one; adding a control needs
        ' both a new bound and a free table slot.
        For i = 0 To 7
            opisy(i).Left = kartaL(i + 29) * Deklar.skalaX : opisy(i).Top = kartaT(i + 29) * Deklar.skalaY : opisy(i).Width = kartaW(i + 29) * Deklar.skalaX : opisy(i).Height = kartaH(i + 29) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 29) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

    Private Sub fraPlanetyWybrane_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPlanetyWybrane.Resize
        If blokuj = True Then Exit Sub
        ' The seventeen planet boxes take slots 42 to 58 and chkPlanetoidy takes 59. The four
        ' buttons follow with cmdOdznacz at 60 through cmdZaznacz at 63.
        Dim opisy() As Control = {chkPlaneta0, chkPlaneta1, chkPlaneta2, chkPlaneta3, chkPlaneta4, chkPlaneta5, chkPlaneta6, _
                                    chkPlaneta7, chkPlaneta8, chkPlaneta9, chkPlaneta10, chkPlaneta11, chkPlaneta12, chkPlaneta13, _
                                    chkPlaneta14, chkPlaneta15, chkPlaneta16, chkPlanetoidy, cmdOdznacz, cmdCiezkie, cmdLekkie, cmdZaznacz} : Dim i As Int16
        For i = 0 To 21
            opisy(i).Left = kartaL(i + 42) * Deklar.skalaX : opisy(i).Top = kartaT(i + 42) * Deklar.skalaY : opisy(i).Width = kartaW(i + 42) * Deklar.skalaX : opisy(i).Height = kartaH(i + 42) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 42) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

    Private Sub fraPlanetaWybrana_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPlanetaWybrana.Resize
        If blokuj = True Then Exit Sub
        ' optPlaneta0 to optPlaneta16 map one to one onto slots 70 to 86.
        Dim opisy() As Control = {optPlaneta0, optPlaneta1, optPlaneta2, optPlaneta3, optPlaneta4, optPlaneta5, optPlaneta6, optPlaneta7, _
                                    optPlaneta8, optPlaneta9, optPlaneta10, optPlaneta11, optPlaneta12, optPlaneta13, optPlaneta14, optPlaneta15, optPlaneta16} : Dim i As Int16
        For i = 0 To 16
            opisy(i).Left = kartaL(i + 70) * Deklar.skalaX : opisy(i).Top = kartaT(i + 70) * Deklar.skalaY : opisy(i).Width = kartaW(i + 70) * Deklar.skalaX : opisy(i).Height = kartaH(i + 70) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 70) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

    Private Sub fraPlanetaRadix_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPlanetaRadix.Resize
        If blokuj = True Then Exit Sub
        ' This frame starts at slot 87, directly after the planet options, and runs to 103.
        Dim opisy() As Control = {optRadix0, optRadix1, optRadix2, optRadix3, optRadix4, optRadix5, optRadix6, optRadix7, optRadix8, _
                                                       optRadix9, optRadix10, optRadix11, optRadix12, optRadix13, optRadix14, optRadix15, optRadix16} : Dim i As Int16
        For i = 0 To 16
            opisy(i).Left = kartaL(i + 87) * Deklar.skalaX : opisy(i).Top = kartaT(i + 87) * Deklar.skalaY : opisy(i).Width = kartaW(i + 87) * Deklar.skalaX : opisy(i).Height = kartaH(i + 87) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 87) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

    Private Sub fraDom_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraDom.Resize
        If blokuj = True Then Exit Sub
        ' The twelve house options take slots 104 to 115.
        Dim opisy() As Control = {optDom0, optDom1, optDom2, optDom3, optDom4, optDom5, optDom6, optDom7, optDom8, optDom9, optDom10, optDom11} : Dim i As Int16
        For i = 0 To 11
            opisy(i).Left = kartaL(i + 104) * Deklar.skalaX : opisy(i).Top = kartaT(i + 104) * Deklar.skalaY : opisy(i).Width = kartaW(i + 104) * Deklar.skalaX : opisy(i).Height = kartaH(i + 104) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 104) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

    Private Sub fraPunktEkliptyki_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPunktEkliptyki.Resize
        If blokuj = True Then Exit Sub
        ' Text boxes and their labels alternate, so txtStopien takes 116, lblStopien 117 and
        ' txtZnak 120.
        Dim opisy() As Control = {txtStopien, lblStopien, txtMinuta, lblMinuta, txtZnak} : Dim i As Int16
        For i = 0 To 4
            opisy(i).Left = kartaL(i + 116) * Deklar.skalaX : opisy(i).Top = kartaT(i + 116) * Deklar.skalaY : opisy(i).Width = kartaW(i + 116) * Deklar.skalaX : opisy(i).Height = kartaH(i + 116) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 116) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

    Private Sub fraZodiak_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraZodiak.Resize
        If blokuj = True Then Exit Sub
        ' Slot 121 belongs to optZnak0 and slot 132 to optZnak11. These slots follow on from the
        ' ecliptic point slots.
        Dim opisy() As Control = {optZnak0, optZnak1, optZnak2, optZnak3, optZnak4, optZnak5, optZnak6, optZnak7, optZnak8, optZnak9, optZnak10, optZnak11} : Dim i As Int16
        For i = 0 To 11
            opisy(i).Left = kartaL(i + 121) * Deklar.skalaX : opisy(i).Top = kartaT(i + 121) * Deklar.skalaY : opisy(i).Width = kartaW(i + 121) * Deklar.skalaX : opisy(i).Height = kartaH(i + 121) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 121) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

    Private Sub fraData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraData.Resize
        If blokuj = True Then Exit Sub
        ' Slots 133 to 136 are the last used by this form; lblData takes 133 and DzienTygodnia
        ' takes 136.
        Dim opisy() As Control = {lblData, Data, lblDzieńTygodnia, DzienTygodnia} : Dim i As Int16
        For i = 0 To 3
            opisy(i).Left = kartaL(i + 133) * Deklar.skalaX : opisy(i).Top = kartaT(i + 133) * Deklar.skalaY : opisy(i).Width = kartaW(i + 133) * Deklar.skalaX : opisy(i).Height = kartaH(i + 133) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 133) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub
    Private Sub fraCykl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraCykl.Resize
        If blokuj = True Then Exit Sub
        ' Slots 64 to 69, shortest cycle first.
        Dim opisy() As Control = {optDzienny, optMiesięczny, optRoczny, opt12letni, opt25letni, opt100letni} : Dim i As Int16
        For i = 0 To 5
            ' This frame's slots sit between the selected-planets block, which ends at 63, and the
            ' single-planet block, which starts at 70.
            opisy(i).Left = kartaL(i + 64) * Deklar.skalaX : opisy(i).Top = kartaT(i + 64) * Deklar.skalaY : opisy(i).Width = kartaW(i + 64) * Deklar.skalaX : opisy(i).Height = kartaH(i + 64) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 64) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub
    Private Sub fraWektor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraWektor.Resize
        If blokuj = True Then Exit Sub
        ' Slots 37 to 41, in the order listed.
        Dim opisy() As Control = {optJednostkowy, optIndywidualny, optInny, txtWektor, lblWektor} : Dim i As Int16
        For i = 0 To 4
            ' These slots fill the gap between the graphic-presentation block, which ends at 36,
            ' and the selected-planets block, which starts at 42.
            opisy(i).Left = kartaL(i + 37) * Deklar.skalaX : opisy(i).Top = kartaT(i + 37) * Deklar.skalaY : opisy(i).Width = kartaW(i + 37) * Deklar.skalaX : opisy(i).Height = kartaH(i + 37) * Deklar.skalaY
            opisy(i).Font = New System.Drawing.Font(opisy(i).Font.Name, kartaF(i + 37) * Deklar.skalaY, opisy(i).Font.Style, opisy(i).Font.Unit)
        Next
    End Sub

End Class
