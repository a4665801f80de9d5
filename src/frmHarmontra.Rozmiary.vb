' Rescales the form's grouped controls and switches a few visual states. Each frame's Resize
' handler gathers its child controls into a local array in a fixed order. Once blokuj is False, it
' sets each child's position, size and font size from the shared karta tables, starting at that
' frame's base slot. Horizontal values are multiplied by skalaX, and vertical values and fonts by
' skalaY. Each frame owns a contiguous block of table slots, and no two blocks overlap.
' Separately, the period option rewrites the precision captions, and visibility changes add or
' remove the background image.
Partial Public Class frmHarmontra
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only written here, in Deactivate, where it takes lupka's value.
    ''' </summary>
    Private skalaFormy As Boolean
    ''' <summary>
    ''' Set False when the sky background is applied and True when it is removed, both in
    ''' VisibleChanged.
    ''' </summary>
    Private wejscie As Boolean
    ''' <summary>
    ''' Starts True, so every table-driven Resize handler below does nothing; table layout takes
    ''' effect only once this is False. fraOkres_Resize ignores this flag.
    ''' </summary>
    Private blokuj As Boolean = True

    ''' <summary>
    ''' Per-control layout slots 0 to 265 hold left, width, top and height at scale 1. A control's
    ''' slot is its index in its handler's array plus that handler's base, e.g. optPlaneta3 in
    ''' fraGraficzne uses 3 + 65 = 68. The blocks used here are 15-18, 19-20, 21-23, 24-46, 47-64,
    ''' 65-82, 89-93, 97-99 and 109-114.
    ''' </summary>
    Private kartaL(265) As Integer
    Private kartaW(265) As Integer
    Private kartaT(265) As Integer
    Private kartaH(265) As Integer
    ''' <summary>
    ''' Font sizes are Single so that fractional point sizes such as 8.25 are kept.
    ''' </summary>
    Private kartaF(265) As Single

    Private Sub fraDataOld_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraDataOld.Resize
        Dim iCtl As Short
        Dim ctl(5) As Control

        ' Array order is slot order: index 0 maps to slot 109. Reordering these lines would give a
        ' control another control's stored geometry.
        ctl(0) = txtDzienP
        ctl(1) = txtDzienK
        ctl(2) = txtMiesiacP
        ctl(3) = txtMiesiacK
        ctl(4) = txtRokP
        ctl(5) = txtRokK

        If blokuj = False Then
            For iCtl = 0 To 5
                ' The integer slot times the scale is converted back to Integer for the property,
                ' e.g. kartaL 120 with skalaX 1.5 gives Left 180.
                ctl(iCtl).Left = (kartaL(iCtl + 109) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 109) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 109) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 109) * skalaY)
                ' A new Font is built because a Font's size cannot be changed. Name, style and
                ' unit are kept, and only the size scales with skalaY, e.g. 9.75 × 1.2 gives 11.7.
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 109) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub

    Private Sub fraGraficzne_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraGraficzne.Resize
        Dim iCtl As Short
        Dim ctl(17) As Control

        ' The eighteen option buttons take slots 65 to 82.
        ctl(0) = optPlaneta0
        ctl(1) = optPlaneta1
        ctl(2) = optPlaneta2
        ctl(3) = optPlaneta3
        ctl(4) = optPlaneta4
        ctl(5) = optPlaneta5
        ctl(6) = optPlaneta6
        ctl(7) = optPlaneta7
        ctl(8) = optPlaneta8
        ctl(9) = optPlaneta9
        ctl(10) = optPlaneta10
        ctl(11) = optPlaneta11
        ctl(12) = optPlaneta12
        ctl(13) = optPlaneta13
        ctl(14) = optPlaneta14
        ctl(15) = optPlaneta15
        ctl(16) = optPlaneta16
        ctl(17) = optPlaneta17

        If blokuj = False Then
            For iCtl = 0 To 17
                ctl(iCtl).Left = (kartaL(iCtl + 65) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 65) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 65) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 65) * skalaY)
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 65) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub

    Private Sub fraMidpunkty_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraMidpunkty.Resize
        Dim iCtl As Short
        Dim ctl(17) As Control

        ' The eighteen midpoint check boxes take slots 47 to 64, directly before the optPlaneta
        ' block.
        ctl(0) = chkPlanetaMid0
        ctl(1) = chkPlanetaMid1
        ctl(2) = chkPlanetaMid2
        ctl(3) = chkPlanetaMid3
        ctl(4) = chkPlanetaMid4
        ctl(5) = chkPlanetaMid5
        ctl(6) = chkPlanetaMid6
        ctl(7) = chkPlanetaMid7
        ctl(8) = chkPlanetaMid8
        ctl(9) = chkPlanetaMid9
        ctl(10) = chkPlanetaMid10
        ctl(11) = chkPlanetaMid11
        ctl(12) = chkPlanetaMid12
        ctl(13) = chkPlanetaMid13
        ctl(14) = chkPlanetaMid14
        ctl(15) = chkPlanetaMid15
        ctl(16) = chkPlanetaMid16
        ctl(17) = chkPlanetaMid17

        If blokuj = False Then
            For iCtl = 0 To 17
                ctl(iCtl).Left = (kartaL(iCtl + 47) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 47) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 47) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 47) * skalaY)
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 47) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub

    Private Sub fraOkres_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraOkres.Resize
        ' Geometry here is hard-coded instead of read from a karta slot, and it is applied
        ' regardless of blokuj. With skalaY 2 the font becomes 28.5.
        chkPolowa.Left = (18 * skalaX)
        chkPolowa.Top = (31 * skalaY)
        chkPolowa.Width = (56 * skalaX)
        chkPolowa.Height = (26 * skalaY)
        chkPolowa.Font = New Font(chkPolowa.Font.Name, 14.25 * skalaY, chkPolowa.Font.Style, chkPolowa.Font.Unit)
    End Sub

    Private Sub optDzień_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDzień.CheckedChanged
        ' cykl is set to 6 on every change, whether this option is being checked or unchecked.
        cykl = 6
        If optDzień.Checked = True Then
            optDzień.ForeColor = Color.Gold
            blokdat = False
            SprawdzDaty()
        Else
            optDzień.ForeColor = wybraneTlo_tekst
        End If

        ' When the day or month period is chosen, the captions offer hour and minute precision;
        ' any other period offers day and hour. optDowolny's caption reads yearly, 10-year or
        ' 100-year accordingly. The else branch reads optMiesiąc at the moment this handler runs,
        ' so the captions set on unchecking depend on which sibling is already checked then.
        If optDzień.Checked = True Then
            optWierszowa.Text = "Przybliżona do 1 godz."
            optMinutowa.Text = "Dokładna do 1 min."
            optDowolny.Text = "Roczny"
            Exit Sub

        Else
            If optMiesiąc.Checked = True Then
                optWierszowa.Text = "Przybliżona do 1 godz."
                optMinutowa.Text = "Dokładna do 1 min."
                optDowolny.Text = "10-letni"
                Exit Sub
            Else
                optWierszowa.Text = "Przybliżona do 1 dnia"
                optMinutowa.Text = "Dokładna do 1 godz."
                optDowolny.Text = "100 - letni"
                Exit Sub
            End If
        End If
    End Sub


    Private Sub fraOkresCzasu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraOkresCzasu.Resize
        Dim iCtl As Short
        Dim ctl(2) As Control

        ' Slots 97 to 99.
        ctl(0) = optKalendarzowy
        ctl(1) = optOkreslony
        ctl(2) = optDowolny

        If blokuj = False Then
            For iCtl = 0 To 2
                ctl(iCtl).Left = (kartaL(iCtl + 97) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 97) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 97) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 97) * skalaY)
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 97) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub


    Private Sub fraPrezentacja_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPrezentacja.Resize
        Dim iCtl As Short
        Dim ctl(3) As Control

        ' A label and a text box share this block with the two options, at slots 15 to 18.
        ctl(0) = optPrezentacjaTabelaryczna
        ctl(1) = lblHarmon1
        ctl(2) = txtHarmon1
        ctl(3) = optPrezentacjaGraficzna

        If blokuj = False Then
            For iCtl = 0 To 3
                ctl(iCtl).Left = (kartaL(iCtl + 15) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 15) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 15) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 15) * skalaY)
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 15) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub

    Private Sub fraPrezentacjaGraficzna_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPrezentacjaGraficzna.Resize
        Dim iCtl As Short
        Dim ctl(2) As Control

        ' Slots 21 to 23.
        ctl(0) = optPlanety
        ctl(1) = optMidpunkty
        ctl(2) = optKoniunkcje

        If blokuj = False Then
            For iCtl = 0 To 2
                ctl(iCtl).Left = (kartaL(iCtl + 21) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 21) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 21) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 21) * skalaY)
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 21) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub

    Private Sub fraPrezentacjaTabelaryczna_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraPrezentacjaTabelaryczna.Resize
        Dim iCtl As Short
        Dim ctl(1) As Control

        ' Slots 19 and 20, between the fraPrezentacja and fraPrezentacjaGraficzna blocks.
        ctl(0) = optWierszowa
        ctl(1) = optMinutowa

        If blokuj = False Then
            For iCtl = 0 To 1
                ctl(iCtl).Left = (kartaL(iCtl + 19) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 19) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 19) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 19) * skalaY)
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 19) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub

    Private Sub fraTabelaryczne_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraTabelaryczne.Resize
        Dim iCtl As Short
        Dim ctl(22) As Control

        ' Twenty-three controls at slots 24 to 46: the eighteen planet boxes, then the lines box
        ' and four buttons.
        ctl(0) = chkPlaneta0
        ctl(1) = chkPlaneta1
        ctl(2) = chkPlaneta2
        ctl(3) = chkPlaneta3
        ctl(4) = chkPlaneta4
        ctl(5) = chkPlaneta5
        ctl(6) = chkPlaneta6
        ctl(7) = chkPlaneta7
        ctl(8) = chkPlaneta8
        ctl(9) = chkPlaneta9
        ctl(10) = chkPlaneta10
        ctl(11) = chkPlaneta11
        ctl(12) = chkPlaneta12
        ctl(13) = chkPlaneta13
        ctl(14) = chkPlaneta14
        ctl(15) = chkPlaneta15
        ctl(16) = chkPlaneta16
        ctl(17) = chkPlaneta17
        ctl(18) = chkLinie
        ctl(19) = cmdLekkie
        ctl(20) = cmdCiezkie
        ctl(21) = cmdZaznacz
        ctl(22) = cmdOdznacz

        If blokuj = False Then
            For iCtl = 0 To 22
                ctl(iCtl).Left = (kartaL(iCtl + 24) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 24) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 24) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 24) * skalaY)
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 24) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub

    Private Sub fraZakres_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraZakres.Resize
        Dim iCtl As Short
        Dim ctl(4) As Control

        ' Slots 89 to 93.
        ctl(0) = lblOrb
        ctl(1) = lblStopnie
        ctl(2) = lblSepOrbStopien
        ctl(3) = lblMinuty
        ctl(4) = lblSepOrbMinuty

        If blokuj = False Then
            For iCtl = 0 To 4
                ctl(iCtl).Left = (kartaL(iCtl + 89) * skalaX)
                ctl(iCtl).Top = (kartaT(iCtl + 89) * skalaY)
                ctl(iCtl).Width = (kartaW(iCtl + 89) * skalaX)
                ctl(iCtl).Height = (kartaH(iCtl + 89) * skalaY)
                ctl(iCtl).Font = New Font(ctl(iCtl).Font.Name, kartaF(iCtl + 89) * skalaY, ctl(iCtl).Font.Style, ctl(iCtl).Font.Unit)
            Next iCtl
        End If
    End Sub

    Private Sub frmHarmontra_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Copies lupka into skalaFormy each time the form loses activation.
        skalaFormy = lupka
    End Sub

    Private Sub frmHarmontra_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The sky image is set only when the form is visible, forma is "Harmontra" and the chosen
        ' background is not the dark grey 64,64,64.
        If Me.Visible = True And forma = "Harmontra" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo3
            wejscie = False
        Else
            ' And binds tighter than Or, so this reads as (lupka And forma differs And hidden) Or
            ' grey background. The grey test alone is enough to clear the image. And/Or do not
            ' short-circuit, so both sides are always evaluated. If neither branch matches, e.g.
            ' the form is visible with another forma and a non-grey background, the image and
            ' wejscie stay unchanged.
            If lupka = True And forma <> "Harmontra" _
            And Me.Visible = False Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
                Me.BackgroundImage = Nothing
                wejscie = True
            End If
        End If
    End Sub

End Class
