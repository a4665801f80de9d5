' Turns edits on a chart-entry form into stored values and keeps the form scaled to the main
' window. Sign list boxes, on a selection change, find their text among the twelve characters of
' zzod and write that sign's starting longitude, a multiple of 30, into a fixed slot of da. Degree
' and minute boxes are range-checked when they lose focus. The form's Resize handler sets
' Deklar.skalaX and Deklar.skalaY before it resizes fraDane, fraPlanety and fraDomy, whose own
' Resize handlers then read those factors. All four layout handlers read separate ranges of the
' kartaL, kartaT, kartaW, kartaH and kartaF tables.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing
Imports System.Windows.Forms
Imports ASTROLOG_5._0.Deklar
Imports ASTROLOG_5._0.Module1
Partial Friend Class frmProjekt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position na of zzod stands for sign na, so that sign starts at 30*(na-1): the third
    ''' character gives 60 and the twelfth gives 330. The result goes to da(4), and each other sign
    ''' box runs the same loop against its own slot.
    ''' </summary>
    Private Sub lst131z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst131z.SelectedItemChanged
        ' Blank text leaves da untouched. So does text that matches none of the twelve characters,
        ' because the loop then ends without assigning, and text longer than one character can
        ' never match.
        If Trim(lst131z.Text) <> "" Then
            For na As Byte = 1 To 12
                ' Exit For stops at the first match, so if a character appeared twice in zzod the
                ' lower position would win.
                If lst131z.Text = Mid(zzod, na, 1) Then da(4) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    Private Sub lst132z_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst132z.LostFocus

    End Sub

    Private Sub lst132z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst132z.SelectedItemChanged
        If Trim(lst132z.Text) <> "" Then
            For na As Byte = 1 To 12
                If lst132z.Text = Mid(zzod, na, 1) Then da(5) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    Private Sub lst133z_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst133z.LostFocus

    End Sub

    ''' <summary>
    ''' Slots do not follow list-box order: this box writes da(7), while da(6) comes from lst171z
    ''' and da(12) from lst172z.
    ''' </summary>
    Private Sub lst133z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst133z.SelectedItemChanged
        If Trim(lst133z.Text) <> "" Then
            For na As Byte = 1 To 12
                If lst133z.Text = Mid(zzod, na, 1) Then da(7) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    Private Sub lst134z_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst134z.LostFocus

    End Sub

    Private Sub lst134z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst134z.SelectedItemChanged
        If Trim(lst134z.Text) <> "" Then
            For na As Byte = 1 To 12
                If lst134z.Text = Mid(zzod, na, 1) Then da(8) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    Private Sub lst135z_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst135z.LostFocus

    End Sub

    Private Sub lst135z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst135z.SelectedItemChanged
        If Trim(lst135z.Text) <> "" Then
            For na As Byte = 1 To 12
                If lst135z.Text = Mid(zzod, na, 1) Then da(9) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    Private Sub lst136z_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst136z.LostFocus

    End Sub

    Private Sub lst136z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst136z.SelectedItemChanged
        If Trim(lst136z.Text) <> "" Then
            For na As Byte = 1 To 12
                If lst136z.Text = Mid(zzod, na, 1) Then da(10) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    Private Sub lst137z_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst137z.LostFocus

    End Sub

    Private Sub lst137z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst137z.SelectedItemChanged
        If Trim(lst137z.Text) <> "" Then
            For na As Byte = 1 To 12
                If lst137z.Text = Mid(zzod, na, 1) Then da(11) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    Private Sub lst171z_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst171z.LostFocus

    End Sub

    ''' <summary>
    ''' Fills da(6), the slot between the ones written by lst132z and lst133z.
    ''' </summary>
    Private Sub lst171z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst171z.SelectedItemChanged
        If Trim(lst171z.Text) <> "" Then
            For na As Byte = 1 To 12
                If lst171z.Text = Mid(zzod, na, 1) Then da(6) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    Private Sub lst172z_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst172z.LostFocus

    End Sub

    ''' <summary>
    ''' Writes da(12), so the sign boxes together cover every slot from da(4) through da(12) exactly
    ''' once.
    ''' </summary>
    Private Sub lst172z_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst172z.SelectedItemChanged
        If Trim(lst172z.Text) <> "" Then
            For na As Byte = 1 To 12
                If lst172z.Text = Mid(zzod, na, 1) Then da(12) = 30 * (na - 1) : Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' Degree boxes accept 0 to 29 within a sign; the minute boxes, handled by the m handlers,
    ''' accept 0 to 59.
    ''' </summary>
    Private Sub lst128s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst128s.LostFocus
        ' Out-of-range text is erased and focus is pulled back to the box, so the user cannot
        ' leave it holding a bad value, and Exit Sub skips the normalising step. Val reads only
        ' the leading number, so 35abc counts as 35 and is rejected.
        If Val(lst128s.Text) > 29 Or Val(lst128s.Text) < 0 Then lst128s.Text = "" : lst128s.Focus() : Exit Sub
        ' Any other text that Val reads as zero becomes 00. A typed 0 turns into 00, and
        ' non-numeric text such as x also becomes 00 instead of being rejected. Empty text stays
        ' empty, and nonzero values such as 7 are kept as typed, without padding.
        If Val(lst128s.Text) = 0 And lst128s.Text <> "00" And lst128s.Text <> "" Then lst128s.Text = "00"
    End Sub

    ''' <summary>
    ''' Same two-step check as the degree boxes, with 59 as the upper bound: 60 is cleared and 0
    ''' becomes 00.
    ''' </summary>
    Private Sub lst128m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst128m.LostFocus
        If Val(lst128m.Text) > 59 Or Val(lst128m.Text) < 0 Then lst128m.Text = "" : lst128m.Focus() : Exit Sub
        If Val(lst128m.Text) = 0 And lst128m.Text <> "00" And lst128m.Text <> "" Then lst128m.Text = "00"
    End Sub

    Private Sub lst129s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst129s.LostFocus
        If Val(lst129s.Text) > 29 Or Val(lst129s.Text) < 0 Then lst129s.Text = "" : lst129s.Focus() : Exit Sub
        If Val(lst129s.Text) = 0 And lst129s.Text <> "00" And lst129s.Text <> "" Then lst129s.Text = "00"
    End Sub

    Private Sub lst129m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst129m.LostFocus
        If Val(lst129m.Text) > 59 Or Val(lst129m.Text) < 0 Then lst129m.Text = "" : lst129m.Focus() : Exit Sub
        If Val(lst129m.Text) = 0 And lst129m.Text <> "00" And lst129m.Text <> "" Then lst129m.Text = "00"
    End Sub

    Private Sub lst130s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst130s.LostFocus
        If Val(lst130s.Text) > 29 Or Val(lst130s.Text) < 0 Then lst130s.Text = "" : lst130s.Focus() : Exit Sub
        If Val(lst130s.Text) = 0 And lst130s.Text <> "00" And lst130s.Text <> "" Then lst130s.Text = "00"
    End Sub

    Private Sub lst130m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst130m.LostFocus
        If Val(lst130m.Text) > 59 Or Val(lst130m.Text) < 0 Then lst130m.Text = "" : lst130m.Focus() : Exit Sub
        If Val(lst130m.Text) = 0 And lst130m.Text <> "00" And lst130m.Text <> "" Then lst130m.Text = "00"
    End Sub

    Private Sub lst131s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst131s.LostFocus
        If Val(lst131s.Text) > 29 Or Val(lst131s.Text) < 0 Then lst131s.Text = "" : lst131s.Focus() : Exit Sub
        If Val(lst131s.Text) = 0 And lst131s.Text <> "00" And lst131s.Text <> "" Then lst131s.Text = "00"
    End Sub

    Private Sub lst131m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst131m.LostFocus
        If Val(lst131m.Text) > 59 Or Val(lst131m.Text) < 0 Then lst131m.Text = "" : lst131m.Focus() : Exit Sub
        If Val(lst131m.Text) = 0 And lst131m.Text <> "00" And lst131m.Text <> "" Then lst131m.Text = "00"
    End Sub

    Private Sub lst132s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst132s.LostFocus
        If Val(lst132s.Text) > 29 Or Val(lst132s.Text) < 0 Then lst132s.Text = "" : lst132s.Focus() : Exit Sub
        If Val(lst132s.Text) = 0 And lst132s.Text <> "00" And lst132s.Text <> "" Then lst132s.Text = "00"
    End Sub

    Private Sub lst132m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst132m.LostFocus
        If Val(lst132m.Text) > 59 Or Val(lst132m.Text) < 0 Then lst132m.Text = "" : lst132m.Focus() : Exit Sub
        If Val(lst132m.Text) = 0 And lst132m.Text <> "00" And lst132m.Text <> "" Then lst132m.Text = "00"
    End Sub

    Private Sub lst133s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst133s.LostFocus
        If Val(lst133s.Text) > 29 Or Val(lst133s.Text) < 0 Then lst133s.Text = "" : lst133s.Focus() : Exit Sub
        If Val(lst133s.Text) = 0 And lst133s.Text <> "00" And lst133s.Text <> "" Then lst133s.Text = "00"
    End Sub

    Private Sub lst133m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst133m.LostFocus
        If Val(lst133m.Text) > 59 Or Val(lst133m.Text) < 0 Then lst133m.Text = "" : lst133m.Focus() : Exit Sub
        If Val(lst133m.Text) = 0 And lst133m.Text <> "00" And lst133m.Text <> "" Then lst133m.Text = "00"
    End Sub

    Private Sub lst134s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst134s.LostFocus
        If Val(lst134s.Text) > 29 Or Val(lst134s.Text) < 0 Then lst134s.Text = "" : lst134s.Focus() : Exit Sub
        If Val(lst134s.Text) = 0 And lst134s.Text <> "00" And lst134s.Text <> "" Then lst134s.Text = "00"
    End Sub

    Private Sub lst134m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst134m.LostFocus
        If Val(lst134m.Text) > 59 Or Val(lst134m.Text) < 0 Then lst134m.Text = "" : lst134m.Focus() : Exit Sub
        If Val(lst134m.Text) = 0 And lst134m.Text <> "00" And lst134m.Text <> "" Then lst134m.Text = "00"
    End Sub

    Private Sub lst135s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst135s.LostFocus
        If Val(lst135s.Text) > 29 Or Val(lst135s.Text) < 0 Then lst135s.Text = "" : lst135s.Focus() : Exit Sub
        If Val(lst135s.Text) = 0 And lst135s.Text <> "00" And lst135s.Text <> "" Then lst135s.Text = "00"
    End Sub

    Private Sub lst135m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst135m.LostFocus
        If Val(lst135m.Text) > 59 Or Val(lst135m.Text) < 0 Then lst135m.Text = "" : lst135m.Focus() : Exit Sub
        If Val(lst135m.Text) = 0 And lst135m.Text <> "00" And lst135m.Text <> "" Then lst135m.Text = "00"
    End Sub

    Private Sub lst136s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst136s.LostFocus
        If Val(lst136s.Text) > 29 Or Val(lst136s.Text) < 0 Then lst136s.Text = "" : lst136s.Focus() : Exit Sub
        If Val(lst136s.Text) = 0 And lst136s.Text <> "00" And lst136s.Text <> "" Then lst136s.Text = "00"
    End Sub

    Private Sub lst136m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst136m.LostFocus
        If Val(lst136m.Text) > 59 Or Val(lst136m.Text) < 0 Then lst136m.Text = "" : lst136m.Focus() : Exit Sub
        If Val(lst136m.Text) = 0 And lst136m.Text <> "00" And lst136m.Text <> "" Then lst136m.Text = "00"
    End Sub

    Private Sub lst137s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst137s.LostFocus
        If Val(lst137s.Text) > 29 Or Val(lst137s.Text) < 0 Then lst137s.Text = "" : lst137s.Focus() : Exit Sub
        If Val(lst137s.Text) = 0 And lst137s.Text <> "00" And lst137s.Text <> "" Then lst137s.Text = "00"
    End Sub

    Private Sub lst137m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst137m.LostFocus
        If Val(lst137m.Text) > 59 Or Val(lst137m.Text) < 0 Then lst137m.Text = "" : lst137m.Focus() : Exit Sub
        If Val(lst137m.Text) = 0 And lst137m.Text <> "00" And lst137m.Text <> "" Then lst137m.Text = "00"
    End Sub

    Private Sub lst171s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst171s.LostFocus
        If Val(lst171s.Text) > 29 Or Val(lst171s.Text) < 0 Then lst171s.Text = "" : lst171s.Focus() : Exit Sub
        If Val(lst171s.Text) = 0 And lst171s.Text <> "00" And lst171s.Text <> "" Then lst171s.Text = "00"
    End Sub

    Private Sub lst171m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst171m.LostFocus
        If Val(lst171m.Text) > 59 Or Val(lst171m.Text) < 0 Then lst171m.Text = "" : lst171m.Focus() : Exit Sub
        If Val(lst171m.Text) = 0 And lst171m.Text <> "00" And lst171m.Text <> "" Then lst171m.Text = "00"
    End Sub

    Private Sub lst172s_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst172s.LostFocus
        If Val(lst172s.Text) > 29 Or Val(lst172s.Text) < 0 Then lst172s.Text = "" : lst172s.Focus() : Exit Sub
        If Val(lst172s.Text) = 0 And lst172s.Text <> "00" And lst172s.Text <> "" Then lst172s.Text = "00"
    End Sub

    Private Sub lst172m_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst172m.LostFocus
        If Val(lst172m.Text) > 59 Or Val(lst172m.Text) < 0 Then lst172m.Text = "" : lst172m.Focus() : Exit Sub
        If Val(lst172m.Text) = 0 And lst172m.Text <> "00" And lst172m.Text <> "" Then lst172m.Text = "00"
    End Sub

    ''' <summary>
    ''' Recomputes the scale factors from the main window's size. The top-level controls are laid
    ''' out again only when Deklar.lupka differs from skalaFormy, which records the value of lupka
    ''' after the last completed relayout.
    ''' </summary>
    Private Sub frmProjekt_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Order matters: position na in this array takes its geometry from entry na of the karta
        ' tables, entries 0 to 12. fraDane, fraPlanety and fraDomy sit at positions 4, 5 and 7, so
        ' a size change made here fires their own Resize handlers with the factors just computed.
        Dim a As Control() = {cboOsoby, cboProjekt, lblSpistemat, cboSpisy, fraDane, fraPlanety, chkDomy, fraDomy, cmdOK, cmdNowy, cmdZapisz, cmdUsun, cmdWyjscie}
        Deklar.forma = "Projekt"

        ' The form is pinned to the main window's top-left corner, 20 pixels narrower and 43
        ' pixels shorter than that window.
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        ' With Deklar.lupka set, controls scale with the window relative to a base size of 990 by
        ' 667; otherwise both factors are 1 and controls keep their base geometry.
        If Deklar.lupka Then
            ' For a 1485 by 1000 form, skalaX is 1.5 and skalaY is about 1.499, so skalaF takes
            ' the smaller value, about 1.499, which fits both directions. skalaF is updated only
            ' on this branch and keeps its old value when lupka is False.
            Deklar.skalaX = CSng(Me.Width / 990)
            Deklar.skalaY = CSng(Me.Height / 667)
            If Deklar.skalaX > Deklar.skalaY Then
                Deklar.skalaF = Deklar.skalaY
            Else
                Deklar.skalaF = Deklar.skalaX
            End If
        Else
            Deklar.skalaX = 1
            Deklar.skalaY = 1
        End If
        ' When layout is blocked and scaling is on, the main window is made fully transparent,
        ' Timer1 is started with wyrazOpa set to startResize, and wczytajProjektLocal loads the
        ' project. The rest of this handler still runs, but the control loops below do nothing
        ' while blokuj is True.
        If (blokuj = True And Deklar.lupka = True) Then
            Deklar.wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajProjektLocal()
        End If
        ' zmianaRozmiaru ends up True exactly when lupka differs from skalaFormy. The relayout
        ' test further down therefore reduces to that same difference plus nonzero factors.
        If Deklar.lupka = skalaFormy Then
            Deklar.zmianaRozmiaru = False
        Else
            Deklar.zmianaRozmiaru = True
        End If
        ' When scaling is switched on while the form is exactly at base size, no control needs to
        ' move. The background is dropped and the handler returns without updating skalaFormy, so
        ' the next Resize tries again.
        If Deklar.skalaX = 1 And Deklar.skalaY = 1 And Deklar.lupka = True And Deklar.zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing : Exit Sub
        End If
        If Deklar.skalaX <> 0 And Deklar.skalaY <> 0 And (skalaFormy <> Deklar.lupka Or Deklar.zmianaRozmiaru) Then
            ' When Deklar.wybraneTlo is anything other than 64,64,64 and a change is pending, the
            ' background image is removed first. It is put back only under the conditions tested
            ' after the loop.
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And Deklar.zmianaRozmiaru = True Then Me.BackgroundImage = Nothing
            If blokuj = False Then
                ' Each Left, Top, Width and Height is the base value times the factor, converted
                ' to whole pixels on assignment: a base Left of 100 at skalaX 1.5 gives 150. Font
                ' size scales with skalaY alone and keeps the font's name, style and unit.
                For na As Short = 0 To 12
                    a(na).Left = kartaL(na) * Deklar.skalaX
                    a(na).Top = kartaT(na) * Deklar.skalaY
                    a(na).Width = kartaW(na) * Deklar.skalaX
                    a(na).Height = kartaH(na) * Deklar.skalaY
                    a(na).Font = New Font(a(na).Font.Name, kartaF(na) * Deklar.skalaY, (a(na).Font.Style), (a(na).Font.Unit))
                Next
            End If
            ' The niebo4 image is reapplied under the same colour test, but only at factors of
            ' exactly 1 or both above 1, and only while wejscie is False.
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And ((Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1)) And wejscie = False Then Me.BackgroundImage = My.Resources.niebo4
            ' skalaFormy is recorded only when both factors are 1 or both exceed 1. If either
            ' factor is below 1, skalaFormy stays unchanged and zmianaRozmiaru stays True, so each
            ' later Resize repeats the relayout.
            If (Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1) Then
                Deklar.zmianaRozmiaru = False
                skalaFormy = Deklar.lupka
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays out the twelve planet rows. It runs whenever the frame's size changes, including when
    ''' the form handler resizes the frame, and it reads whatever factors are current in Deklar.
    ''' </summary>
    Private Sub fraPlanety_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraPlanety.Resize
        ' Each row holds six controls in a fixed order, so row r takes positions 6*(r-1) through
        ' 6*r-1. The array order must match the order of the karta entries.
        Dim a As Control() = {lblPlaneta1, lst128s, txt1s, lst128m, txt1m, lst128z,
                                            lblPlaneta2, lst129s, txt2s, lst129m, txt2m, lst129z,
                                            lblPlaneta3, lst130s, txt3s, lst130m, txt3m, lst130z,
                                            lblPlaneta4, lst131s, txt4s, lst131m, txt4m, lst131z,
                                            lblPlaneta5, lst132s, txt5s, lst132m, txt5m, lst132z,
                                            lblPlaneta6, lst133s, txt6s, lst133m, txt6m, lst133z,
                                            lblPlaneta7, lst134s, txt7s, lst134m, txt7m, lst134z,
                                            lblPlaneta8, lst135s, txt8s, lst135m, txt8m, lst135z,
                                            lblPlaneta9, lst136s, txt9s, lst136m, txt9m, lst136z,
                                            lblPlaneta10, lst137s, txt10s, lst137m, txt10m, lst137z,
                                            lblPlaneta11, lst171s, txt11s, lst171m, txt11m, lst171z,
                                            lblPlaneta12, lst172s, txt12s, lst172m, txt12m, lst172z}
        If blokuj = False Then
            For na As Short = 0 To 71
                ' Offset 29 maps these 72 controls onto entries 29 to 100, right after the 16
                ' fraDane entries 13 to 28; lst172z, the last control, reads entry 100.
                a(na).Left = kartaL(na + 29) * Deklar.skalaX
                a(na).Top = kartaT(na + 29) * Deklar.skalaY
                a(na).Width = kartaW(na + 29) * Deklar.skalaX
                a(na).Height = kartaH(na + 29) * Deklar.skalaY
                a(na).Font = New Font(a(na).Font.Name, kartaF(na + 29) * Deklar.skalaY, (a(na).Font.Style), (a(na).Font.Unit))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lays out the 16 controls of fraDane. Like the other frame handlers, it does nothing while
    ''' blokuj is True.
    ''' </summary>
    Private Sub fraDane_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraDane.Resize
        Dim a As Control() = {lblImieNazwisko, txtImieNazwisko, lblMiejscowosc,
                                            txtMiejscowosc, lblData, txtDzien, lblSepDzien,
                                            txtMiesiac, lblSepMiesiac, txtRok, lblCzas,
                                            txtGodzina, lblSepGodzina, txtMinuty,
                                            lblSepMinuty, txtSekundy}
        If blokuj = False Then
            For na As Short = 0 To 15
                ' Offset 13 follows the 13 top-level entries 0 to 12, so txtImieNazwisko at
                ' position 1 reads entry 14.
                a(na).Left = kartaL(na + 13) * Deklar.skalaX
                a(na).Top = kartaT(na + 13) * Deklar.skalaY
                a(na).Width = kartaW(na + 13) * Deklar.skalaX
                a(na).Height = kartaH(na + 13) * Deklar.skalaY
                a(na).Font = New Font(a(na).Font.Name, kartaF(na + 13) * Deklar.skalaY, (a(na).Font.Style), (a(na).Font.Unit))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lays out the twelve rows of fraDomy, six controls per row, using the same row pattern as the
    ''' planet frame.
    ''' </summary>
    Private Sub fraDomy_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraDomy.Resize
        Dim a As Control() = {lbl1, lst1s, lbl1s, lst1m, lbl1m, lst1z,
                                            lbl2, lst2s, lbl2s, lst2m, lbl2m, lst2z,
                                            lbl3, lst3s, lbl3s, lst3m, lbl3m, lst3z,
                                            lbl4, lst4s, lbl4s, lst4m, lbl4m, lst4z,
                                            lbl5, lst5s, lbl5s, lst5m, lbl5m, lst5z,
                                            lbl6, lst6s, lbl6s, lst6m, lbl6m, lst6z,
                                            lbl7, lst7s, lbl7s, lst7m, lbl7m, lst7z,
                                            lbl8, lst8s, lbl8s, lst8m, lbl8m, lst8z,
                                            lbl9, lst9s, lbl9s, lst9m, lbl9m, lst9z,
                                            lbl10, lst10s, lbl10s, lst10m, lbl10m, lst10z,
                                            lbl11, lst11s, lbl11s, lst11m, lbl11m, lst11z,
                                            lbl12, lst12s, lbl12s, lst12m, lbl12m, lst12z}
        If blokuj = False Then
            For na As Short = 0 To 71
                ' Offset 101 starts just past the planet entries, so this frame uses entries 101
                ' to 172. The karta tables therefore need at least 173 entries for every handler
                ' to stay in bounds.
                a(na).Left = kartaL(na + 101) * Deklar.skalaX
                a(na).Top = kartaT(na + 101) * Deklar.skalaY
                a(na).Width = kartaW(na + 101) * Deklar.skalaX
                a(na).Height = kartaH(na + 101) * Deklar.skalaY
                a(na).Font = New Font(a(na).Font.Name, kartaF(na + 101) * Deklar.skalaY, (a(na).Font.Style), (a(na).Font.Unit))
            Next
        End If
    End Sub

End Class
