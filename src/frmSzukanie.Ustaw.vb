' Runs the search options form. The Activated handler sizes the form against the main window, then
' uses the shared aw, lw, horoskop and nieradixc values to pick which frames and captions show,
' and finally calls ustaw. ustaw applies the selection rules: it re-enables the planet options,
' disables choices that the wys flags, the yyA range and the ip1 and ir1 values rule out, and
' moves any selection off a disabled option. It then decides whether the retrograde frame can be
' used. Load fills the year boxes, ld and kszu before its ustaw call, and wczytajSzukanieLocal
' copies control geometry into the shared karta arrays while blokuj is set. Cancel resets gFlag
' and odkryj and hands control back to the main window.
Imports System.Math
Partial Public Class frmSzukanie
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Brings the two planet option groups, the aspect choice and the retrograde frame back into
    ''' agreement after a selection change. Before an option that is checked gets disabled, a
    ''' neighbouring option is checked, so the group is not left with a disabled selection.
    ''' </summary>
    Private Sub ustaw()
        ' Index arrays let the loops below reach option i of the first-planet group (optPlatra)
        ' and of the second-planet group (optPlarad) by number; the order of each list is the
        ' index used throughout.
        Dim optPlatra() As System.Windows.Forms.RadioButton = {Me.optPlatra0, Me.optPlatra1,
           Me.optPlatra2, Me.optPlatra3, Me.optPlatra4, Me.optPlatra5, Me.optPlatra6, Me.optPlatra7, Me.optPlatra8, Me.optPlatra9, Me.optPlatra10, Me.optPlatra11,
           Me.optPlatra12, Me.optPlatra13, Me.optPlatra14, Me.optPlatra15, Me.optPlatra16,
           Me.optPlatra17}
        Dim optPlarad() As System.Windows.Forms.RadioButton = {Me.optPlarad0, Me.optPlarad1,
               Me.optPlarad2, Me.optPlarad3, Me.optPlarad4, Me.optPlarad5, Me.optPlarad6, Me.optPlarad7, Me.optPlarad8, Me.optPlarad9, Me.optPlarad10, Me.optPlarad11,
               Me.optPlarad12, Me.optPlarad13, Me.optPlarad14, Me.optPlarad15, Me.optPlarad16,
               Me.optPlarad17}
        Dim optAspekt() As System.Windows.Forms.RadioButton = {Me.optAspekt0, Me.optAspekt1,
               Me.optAspekt2, Me.optAspekt3, Me.optAspekt4, Me.optAspekt5, Me.optAspekt6, Me.optAspekt7, Me.optASpekt8, Me.optAspekt9, Me.optAspekt10, Me.optAspekt11,
               Me.optAspekt12, Me.optAspekt13, Me.optAspekt14}
        Dim optDom() As System.Windows.Forms.RadioButton = {Me.optDom0, Me.optDom1,
               Me.optDom2, Me.optDom3, Me.optDom4, Me.optDom5, Me.optDom6, Me.optDom7, Me.optDom8, Me.optDom9, Me.optDom10, Me.optDom11}
        Dim optZnak() As System.Windows.Forms.RadioButton = {Me.optZnak0, Me.optZnak1,
               Me.optZnak2, Me.optZnak3, Me.optZnak4, Me.optZnak5, Me.optZnak6, Me.optZnak7, Me.optZnak8, Me.optZnak9, Me.optZnak10, Me.optZnak11}
        ' optPg and optPd record whether the chosen first and second planets allow the retrograde
        ' option; they are set in the block near the end.
        Dim optPg As Boolean
        Dim optPd As Boolean
        Dim optP As Byte

        ' Each first-planet option except 12 and 13 is re-enabled so that the checks below start
        ' again on each call; 12 and 13 keep whatever Enabled state they already have.
        Me.optPlatra0.Enabled = True
        Me.optPlatra1.Enabled = True
        Me.optPlatra2.Enabled = True
        Me.optPlatra3.Enabled = True
        Me.optPlatra4.Enabled = True
        Me.optPlatra5.Enabled = True
        Me.optPlatra6.Enabled = True
        Me.optPlatra7.Enabled = True
        Me.optPlatra8.Enabled = True
        Me.optPlatra9.Enabled = True
        Me.optPlatra10.Enabled = True
        Me.optPlatra11.Enabled = True

        Me.optPlatra14.Enabled = True
        Me.optPlatra15.Enabled = True
        Me.optPlatra16.Enabled = True
        Me.optPlatra17.Enabled = True

        ' The second-planet group is re-enabled only when aw is "4"; otherwise its Enabled states
        ' stay as earlier calls left them.
        If aw = "4" Then
            Me.optPlarad0.Enabled = True
            Me.optPlarad1.Enabled = True
            Me.optPlarad2.Enabled = True
            Me.optPlarad3.Enabled = True
            Me.optPlarad4.Enabled = True
            Me.optPlarad5.Enabled = True
            Me.optPlarad6.Enabled = True
            Me.optPlarad7.Enabled = True
            Me.optPlarad8.Enabled = True
            Me.optPlarad9.Enabled = True
            Me.optPlarad10.Enabled = True
            Me.optPlarad11.Enabled = True

            Me.optPlarad14.Enabled = True
            Me.optPlarad15.Enabled = True
            Me.optPlarad16.Enabled = True
            Me.optPlarad17.Enabled = True
        End If

        ' When wysCer is off, option 5 is unavailable, and a checked 5 moves to 4 before it is
        ' disabled. The next blocks follow the same pattern: 11 falls back to 10 and 15 to 14.
        If Not wysCer Then
            If Me.optPlatra5.Checked Then
                Me.optPlatra4.Checked = True
            End If
            Me.optPlatra5.Enabled = False
        End If
        If Not wysEri Then
            If Me.optPlatra11.Checked Then
                Me.optPlatra10.Checked = True
            End If
            Me.optPlatra11.Enabled = False
        End If
        If Not wysCzK Then
            If Me.optPlatra15.Checked Then
                Me.optPlatra14.Checked = True
            End If
            Me.optPlatra15.Enabled = False
        End If
        ' The fallback for 16 depends on wysCzK because 15 was already disabled just above when
        ' wysCzK is off; with wysCzK on, 16 falls back to 15, otherwise to 14.
        If Not wysChi Then
            If Me.optPlatra16.Checked Then
                If wysCzK Then
                    Me.optPlatra15.Checked = True
                Else
                    Me.optPlatra14.Checked = True
                End If
            End If
            Me.optPlatra16.Enabled = False
        End If

        ' Second-group limits apply only when aw is "4". And binds tighter than Or, so each lw =
        ' "t" clause reads: (nieradixA is none of Projekt, Kontakt, Wektor chwili and yyA is below
        ' -1 or at least 2500) or (nieradixA is Projekt and the ip1 or ir1 test holds).
        If aw = "4" Then
            ' Example: with lw = "t", nieradixA = "Projekt" and ip1 = 11, the clause is true, so
            ' option 5 is disabled and a checked 5 moves to 4. With ip1 = 12, only Not wysCer can
            ' disable it.
            If Not wysCer Or
                 (lw = "t" And
                  (nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And
                  (yyA < -1 Or yyA >= 2500) Or
                  nieradixA = "Projekt" And ip1 < 12)) Then
                If Me.optPlarad5.Checked Then
                    Me.optPlarad4.Checked = True
                End If
                Me.optPlarad5.Enabled = False
            End If

            ' Same shape as the block above, but for Projekt the trigger is ir1 = 1 rather than an
            ' ip1 bound.
            If Not wysEri Or
                 (lw = "t" And
                  (nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And
                  (yyA < -1 Or yyA >= 2500) Or
                  nieradixA = "Projekt" And ir1 = 1)) Then
                If Me.optPlarad11.Checked Then
                    Me.optPlarad10.Checked = True
                End If
                Me.optPlarad11.Enabled = False
            End If

            ' No wys flag here: option 10 is disabled only by the lw = "t" clause. With the ip1 <
            ' 10 and ip1 < 9 blocks below, this forms a cascade run in descending order. For
            ' Projekt with ip1 = 8, a checked 10 moves to 9, then 8, then 7, and options 5, 8, 9
            ' and 10 all end up disabled.
            If lw = "t" And
                  (nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And
                  (yyA < -1 Or yyA >= 2500) Or
                  nieradixA = "Projekt" And ip1 < 11) Then
                If Me.optPlarad10.Checked Then
                    Me.optPlarad9.Checked = True
                End If
                Me.optPlarad10.Enabled = False
            End If

            If Not wysCzK Then
                If Me.optPlarad15.Checked Then
                    Me.optPlarad14.Checked = True
                End If
                Me.optPlarad15.Enabled = False
            End If

            ' Option 16 uses the same ir1 = 1 trigger as option 11. Its fallback again skips 15
            ' when wysCzK is off, because 15 was disabled just above.
            If Not (wysChi) Or
               (lw = "t" And
                  (nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And
                  (yyA < -1 Or yyA >= 2500) Or
                  nieradixA = "Projekt" And ir1 = 1)) Then
                If Me.optPlarad16.Checked Then
                    If wysCzK Then
                        Me.optPlarad15.Checked = True
                    Else
                        Me.optPlarad14.Checked = True
                    End If
                End If
                Me.optPlarad16.Enabled = False
            End If

            If lw = "t" And nieradixA = "Projekt" And
                  ip1 < 10 Then
                If Me.optPlarad9.Checked Then
                    Me.optPlarad8.Checked = True
                End If
                optPlarad(9).Enabled = False
            End If

            If lw = "t" And nieradixA = "Projekt" And
                  ip1 < 9 Then
                If Me.optPlarad8.Checked Then
                    Me.optPlarad7.Checked = True
                End If
                optPlarad(8).Enabled = False
            End If

        End If

        ' In lw "t" or "f" mode with aw "4", or for horoskop "aspekty", pairing options 0 and 1
        ' across the two groups, in either order, clears chkRetro.
        If (lw = "t" Or lw = "f") And aw = "4" Or
            horoskop = "aspekty" Then
            If Me.optPlarad0.Checked And Me.optPlatra1.Checked Or
                   Me.optPlarad1.Checked And Me.optPlatra0.Checked Then
                Me.chkRetro.Checked = False
            End If
        End If

        ' In this mode the same planet may not be chosen in both groups. The first index checked
        ' in both groups (12 and 13 are skipped) has its second-group option disabled, and the
        ' second choice moves to 4 when the clash is on 1, otherwise to 1; e.g. both on 0 gives
        ' optPlarad1 checked. Exit For stops after the first clash.
        If (lw = "f" And aw = "4" Or horoskop = "aspekty") Then
            For optP = 0 To 17
                If Not optP = 12 And
                     Not optP = 13 Then
                    If optPlatra(optP).Checked And
                           optPlarad(optP).Checked Then
                        optPlarad(optP).Enabled = False

                        If optP = 1 Then
                            Me.optPlarad4.Checked = True
                        Else
                            Me.optPlarad1.Checked = True
                        End If
                        Exit For
                    End If
                End If
            Next optP
            ' Unless aspect 0 is chosen, planets 0 and 2 may not be paired in either order; the
            ' second choice moves to 1 and the clashing second-group option is disabled.
            If Not Me.optAspekt0.Checked Then
                If Me.optPlatra0.Checked And Me.optPlarad2.Checked Then
                    Me.optPlarad1.Checked = True
                    Me.optPlarad2.Enabled = False
                ElseIf Me.optPlatra2.Checked And Me.optPlarad0.Checked Then
                    Me.optPlarad1.Checked = True
                    Me.optPlarad0.Enabled = False
                End If
            End If
            ' Planets 0 and 3 may not be paired unless one of aspects 0, 1, 10, 12 or 13 is
            ' chosen. The nested test repeats those aspects and adds 2 and 11, so the pair 2 and 3
            ' is also allowed under aspects 2 and 11.
            If Not Me.optAspekt0.Checked And
                    Not Me.optAspekt1.Checked And
                    Not Me.optAspekt10.Checked And
                    Not Me.optAspekt12.Checked And
                    Not Me.optAspekt13.Checked Then
                If Me.optPlatra0.Checked And Me.optPlarad3.Checked Then
                    Me.optPlarad1.Checked = True
                    Me.optPlarad3.Enabled = False
                ElseIf Me.optPlatra3.Checked And Me.optPlarad0.Checked Then
                    Me.optPlarad1.Checked = True
                    Me.optPlarad0.Enabled = False
                End If
                If Not Me.optAspekt0.Checked And
                        Not Me.optAspekt1.Checked And
                        Not Me.optAspekt2.Checked And
                        Not Me.optAspekt10.Checked And
                        Not Me.optAspekt11.Checked And
                        Not Me.optAspekt12.Checked And
                        Not Me.optAspekt13.Checked Then
                    If Me.optPlatra2.Checked And Me.optPlarad3.Checked Then
                        Me.optPlarad1.Checked = True
                        Me.optPlarad3.Enabled = False
                    ElseIf Me.optPlatra3.Checked And Me.optPlarad2.Checked Then
                        Me.optPlarad1.Checked = True
                        Me.optPlarad2.Enabled = False
                    End If
                End If
            End If
        End If

        ' If the second-group option matching the first choice is disabled, the second choice
        ' moves to the next index; e.g. first choice 4 with optPlarad4 disabled checks optPlarad5.
        For optP = 0 To 10
            If optPlatra(optP).Checked And Not optPlarad(optP).Enabled Then
                optPlarad(optP + 1).Checked = True
            End If
        Next
        ' Index 11 jumps to 14, passing over 12 and 13, which ustaw does not re-enable.
        If Me.optPlatra11.Checked And Not Me.optPlarad11.Enabled Then
            Me.optPlarad14.Checked = True
        End If
        For optP = 14 To 15
            If optPlatra(optP).Checked And Not optPlarad(optP).Enabled Then
                optPlarad(optP + 1).Checked = True
            End If
        Next
        ' Index 16 is not handled by the loop above; this line moves the second choice to 0.
        If Me.optPlatra16.Checked And Not Me.optPlarad16.Enabled Then
            Me.optPlarad0.Checked = True
        End If

        ' When aw is "4" with lw "t", or aw is "5", only the first planet decides. The retrograde
        ' frame is usable unless that planet is 0, 1 or 15, or is 14 or 17 while iDruk(15) is 0. A
        ' checked chkRetro is cleared when the frame is not usable.
        If (aw = "4" And lw = "t") Or aw = "5" Then
            optPg = Not (Me.optPlatra0.Checked Or Me.optPlatra1.Checked Or
                Me.optPlatra15.Checked Or ((Me.optPlatra14.Checked Or Me.optPlatra17.Checked) And iDruk(15) = 0))
            If Me.chkRetro.Checked And Not optPg Then
                Me.chkRetro.Checked = optPg
            End If
            Me.fraRetro.Enabled = optPg
        Else
            ' Otherwise both planets are tested the same way, and the frame stays usable if either
            ' allows it; chkRetro is cleared only when neither does. Example: first 0 and second 4
            ' with iDruk(15) nonzero give optPg False and optPd True, so the frame stays enabled.
            optPg = Not (Me.optPlatra0.Checked Or Me.optPlatra1.Checked Or
                Me.optPlatra15.Checked Or ((Me.optPlatra14.Checked Or Me.optPlatra17.Checked) And iDruk(15) = 0))
            optPd = Not (Me.optPlarad0.Checked Or Me.optPlarad1.Checked Or
                Me.optPlarad15.Checked Or ((Me.optPlarad14.Checked Or Me.optPlarad17.Checked) And iDruk(15) = 0))
            If Me.chkRetro.Checked And Not optPg And Not optPd Then
                Me.chkRetro.Checked = False
            End If
            Me.fraRetro.Enabled = optPg Or optPd
        End If
        ' wyrazBez is True exactly when the retrograde frame ended up disabled.
        wyrazBez = Not Me.fraRetro.Enabled
    End Sub

    ''' <summary>
    ''' While blokuj is set, copies Left, Top, Width, Height and font size of 90 controls into
    ''' kartaL, kartaT, kartaW, kartaH and kartaF. It then clears blokuj, so later calls do nothing
    ''' until blokuj is set again.
    ''' </summary>
    Private Sub wczytajSzukanieLocal()
        ' The lists fix the array slots: frames and buttons 0 to 8, date controls 9 to 12,
        ' first-planet options 13 to 30, aspects 31 to 45, signs 46 to 57, houses 58 to 69,
        ' second-planet options 70 to 87, then chkRetro and txtRetro at 88 and 89. Each loop's
        ' bound and offset are written by hand, so changing one list means changing its loop and
        ' every later offset.
        Dim karkaFra() As Windows.Forms.Control = {Me.fraDaty, Me.fraRetro, Me.fraPlaneta1,
             Me.fraAspekt, Me.fraZodiak, Me.fraDom, Me.fraPlaneta2, Me.cmdAnuluj, Me.cmdOK}
        Dim karkaDaty() As Windows.Forms.Control = {Me.lblOd,
           Me.txtDataP, Me.lblDo, Me.txtDataK}
        Dim karkaPlatra() As Windows.Forms.Control = {Me.optPlatra0, Me.optPlatra1,
           Me.optPlatra2, Me.optPlatra3, Me.optPlatra4, Me.optPlatra5, Me.optPlatra6, Me.optPlatra7, Me.optPlatra8, Me.optPlatra9, Me.optPlatra10, Me.optPlatra11,
           Me.optPlatra12, Me.optPlatra13, Me.optPlatra14, Me.optPlatra15, Me.optPlatra16,
           Me.optPlatra17}
        Dim karkaAspekt() As Windows.Forms.Control = {Me.optAspekt0, Me.optAspekt1,
           Me.optAspekt2, Me.optAspekt3, Me.optAspekt4, Me.optAspekt5, Me.optAspekt6, Me.optAspekt7, Me.optASpekt8, Me.optAspekt9, Me.optAspekt10, Me.optAspekt11,
           Me.optAspekt12, Me.optAspekt13, Me.optAspekt14}
        Dim karkaZnak() As Windows.Forms.Control = {Me.optZnak0, Me.optZnak1,
           Me.optZnak2, Me.optZnak3, Me.optZnak4, Me.optZnak5, Me.optZnak6, Me.optZnak7, Me.optZnak8, Me.optZnak9, Me.optZnak10, Me.optZnak11}
        Dim karkaDom() As Windows.Forms.Control = {Me.optDom0, Me.optDom1,
           Me.optDom2, Me.optDom3, Me.optDom4, Me.optDom5, Me.optDom6, Me.optDom7, Me.optDom8, Me.optDom9, Me.optDom10, Me.optDom11}
        Dim karkaPlarad() As Windows.Forms.Control = {Me.optPlarad0, Me.optPlarad1,
               Me.optPlarad2, Me.optPlarad3, Me.optPlarad4, Me.optPlarad5, Me.optPlarad6, Me.optPlarad7, Me.optPlarad8, Me.optPlarad9, Me.optPlarad10, Me.optPlarad11,
               Me.optPlarad12, Me.optPlarad13, Me.optPlarad14, Me.optPlarad15, Me.optPlarad16,
               Me.optPlarad17}
        Dim karkaRet() As Windows.Forms.Control = {Me.chkRetro, Me.txtRetro}
        Dim elKarkF As Short
        Dim elKarkD As Short
        Dim elKarkP As Short

        If blokuj Then
            For elKarkF = 0 To 8
                kartaL(elKarkF) = karkaFra(elKarkF).Left
                kartaT(elKarkF) = karkaFra(elKarkF).Top
                kartaW(elKarkF) = karkaFra(elKarkF).Width
                kartaH(elKarkF) = karkaFra(elKarkF).Height
                kartaF(elKarkF) = karkaFra(elKarkF).Font.Size
            Next elKarkF

            For elKarkD = 0 To 3
                kartaL(elKarkD + 9) = karkaDaty(elKarkD).Left
                kartaT(elKarkD + 9) = karkaDaty(elKarkD).Top
                kartaW(elKarkD + 9) = karkaDaty(elKarkD).Width
                kartaH(elKarkD + 9) = karkaDaty(elKarkD).Height
                kartaF(elKarkD + 9) = karkaDaty(elKarkD).Font.Size
            Next elKarkD

            For elKarkP = 0 To 17
                kartaL(elKarkP + 13) = karkaPlatra(elKarkP).Left
                kartaT(elKarkP + 13) = karkaPlatra(elKarkP).Top
                kartaW(elKarkP + 13) = karkaPlatra(elKarkP).Width
                kartaH(elKarkP + 13) = karkaPlatra(elKarkP).Height
                kartaF(elKarkP + 13) = karkaPlatra(elKarkP).Font.Size
            Next elKarkP

            For elKarkP = 0 To 14
                kartaL(elKarkP + 31) = karkaAspekt(elKarkP).Left
                kartaT(elKarkP + 31) = karkaAspekt(elKarkP).Top
                kartaW(elKarkP + 31) = karkaAspekt(elKarkP).Width
                kartaH(elKarkP + 31) = karkaAspekt(elKarkP).Height
                kartaF(elKarkP + 31) = karkaAspekt(elKarkP).Font.Size
            Next elKarkP

            For elKarkP = 0 To 11
                kartaL(elKarkP + 46) = karkaZnak(elKarkP).Left
                kartaT(elKarkP + 46) = karkaZnak(elKarkP).Top
                kartaW(elKarkP + 46) = karkaZnak(elKarkP).Width
                kartaH(elKarkP + 46) = karkaZnak(elKarkP).Height
                kartaF(elKarkP + 46) = karkaZnak(elKarkP).Font.Size
            Next elKarkP

            For elKarkP = 0 To 11
                kartaL(elKarkP + 58) = karkaDom(elKarkP).Left
                kartaT(elKarkP + 58) = karkaDom(elKarkP).Top
                kartaW(elKarkP + 58) = karkaDom(elKarkP).Width
                kartaH(elKarkP + 58) = karkaDom(elKarkP).Height
                kartaF(elKarkP + 58) = karkaDom(elKarkP).Font.Size
            Next elKarkP

            For elKarkP = 0 To 17
                kartaL(elKarkP + 70) = karkaPlarad(elKarkP).Left
                kartaT(elKarkP + 70) = karkaPlarad(elKarkP).Top
                kartaW(elKarkP + 70) = karkaPlarad(elKarkP).Width
                kartaH(elKarkP + 70) = karkaPlarad(elKarkP).Height
                kartaF(elKarkP + 70) = karkaPlarad(elKarkP).Font.Size
            Next elKarkP

            For elKarkP = 0 To 1
                kartaL(elKarkP + 88) = karkaRet(elKarkP).Left
                kartaT(elKarkP + 88) = karkaRet(elKarkP).Top
                kartaW(elKarkP + 88) = karkaRet(elKarkP).Width
                kartaH(elKarkP + 88) = karkaRet(elKarkP).Height
                kartaF(elKarkP + 88) = karkaRet(elKarkP).Font.Size
            Next elKarkP
            blokuj = False
        End If

    End Sub

#End Region

    ''' <summary>
    ''' On each activation the form is pinned to the top left and sized from the main window; unless
    ''' lupka is set, the main window is first reset to 1010 by 710.
    ''' </summary>
    Private Sub frmSzukanie_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Left = 0
        Me.Top = 0
        forma = "Szukanie"
        If Not lupka Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 43
        ' Scales are measured against 990 by 667, which is what 1010 by 710 minus the 20 and 43
        ' margins gives, so without lupka both are 1. skalaF takes the smaller: a 1510 by 1000
        ' form gives 1.525 and 1.499, so skalaF is 1.499.
        skalaX = Me.Width / 990
        skalaY = Me.Height / 667
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If

        odkryj = "szukanie"
        Me.fraPlaneta2.Visible = False
        Me.fraDom.Visible = False
        Me.fraZodiak.Visible = False
        Me.fraRetro.Enabled = False
        Me.fraAspekt.Visible = True
        ' The date range is editable only when horoskop starts with "krysztaly"; the same prefix
        ' later decides whether chkRetro stays editable.
        If Strings.Left(horoskop, 9) = "krysztaly" Then
            Me.fraDaty.Enabled = True
        Else
            Me.fraDaty.Enabled = False
        End If
        ' aw "4" shows the second-planet frame, and under lw "t" its caption follows nieradixc.
        If aw = "4" Then
            Me.txtRetro.Text = "Uwzględnij w poszukiwaniu aspektów   planetarnych przejścia retrogradacyjne"
            Me.fraPlaneta2.Visible = True
            If Strings.Left(horoskop, 9) = "krysztaly" Then
                Me.fraRetro.Enabled = True
                Me.chkRetro.Enabled = True
                Me.chkRetro.Checked = True
            Else
                Me.chkRetro.Checked = True
                Me.fraRetro.Enabled = False
            End If

            If lw = "t" Then
                Me.fraPlaneta1.Text = "Planeta tranzytująca"
                ' The prefix tests match any nieradixc beginning with Progresje or Dyrekcje; a
                ' value not listed gets the generic caption.
                If nieradixc = "Radix" Then
                    Me.fraPlaneta2.Text = "Planeta radix"
                ElseIf nieradixc = "Solariusz" Then
                    Me.fraPlaneta2.Text = "Planeta solarna"
                ElseIf nieradixc = "Lunariusz" Then
                    Me.fraPlaneta2.Text = "Planeta lunarna"
                ElseIf nieradixc = "Planetariusz" Then
                    Me.fraPlaneta2.Text = "Planeta kontaktowa"
                ElseIf nieradixc = "Relacja" Then
                    Me.fraPlaneta2.Text = "Planeta relacyjna"
                ElseIf Strings.Left(nieradixc, 9) = "Progresje" Then
                    Me.fraPlaneta2.Text = "Planeta progresywna"
                ElseIf Strings.Left(nieradixc, 8) = "Dyrekcje" Then
                    Me.fraPlaneta2.Text = "Planeta dyrekcyjna"
                ElseIf nieradixc = "Projekt" Then
                    Me.fraPlaneta2.Text = "Planeta projektowa"
                ElseIf nieradixc = "Poczęcie" Then
                    Me.fraPlaneta2.Text = "Planeta poczęcia"
                Else
                    Me.fraPlaneta2.Text = "Planeta horoskopowa"
                End If
                Me.Text = "            Aspekt tranzytowy do planety"
            Else
                Me.fraPlaneta1.Text = "Planeta 1"
                Me.fraPlaneta2.Text = "Planeta 2"
                ' If both groups have option 0 checked, the second choice moves to 1 so the two
                ' planets differ before ustaw runs.
                If Me.optPlatra0.Checked And
                       Me.optPlarad0.Checked Then
                    Me.optPlarad1.Checked = True
                End If
            End If

        ElseIf aw = "5" Then
            ' For aw "5" with lw "f", the sign frame replaces the aspect frame; otherwise the
            ' house frame is shown alongside the aspects.
            Me.txtRetro.Text = "Uwzględnij w poszukiwaniu ingresów przejścia retrogradacyjne przez poczatek znaku zodiaku"
            If lw = "f" Then
                Me.fraAspekt.Visible = False
                Me.fraZodiak.Visible = True
                Me.fraRetro.Enabled = True
                Me.fraPlaneta1.Text = "Planeta"
                Me.Text = "          Szukanie ingresu planetarnego"
            Else
                Me.fraDom.Visible = True
                Me.Text = "          Aspekt do wierzchołka domu"
                Me.chkRetro.Checked = True
                Me.fraRetro.Enabled = False
            End If
            ' This runs after the lw branch, so its fraRetro and chkRetro settings replace the
            ' ones made there.
            If Strings.Left(horoskop, 9) = "krysztaly" Then
                Me.fraRetro.Enabled = True
                Me.chkRetro.Enabled = True
                Me.chkRetro.Checked = True
            Else
                Me.chkRetro.Checked = True
                Me.fraRetro.Enabled = False
            End If
        End If

        ' ustaw recomputes fraRetro.Enabled from the current selections on every path, so the
        ' frame state set above lasts only until this call.
        ustaw()
    End Sub

    ''' <summary>
    ''' Load sets MdiParent again, so the form is a child of frmAstrolog both from construction and
    ''' after loading.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    ''' <summary>
    ''' Records the chosen aspect in ld and the chosen first planet in kszu, each as index plus one,
    ''' then runs ustaw and captures the layout.
    ''' </summary>
    Private Sub frmSzukanie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim optPlatra() As System.Windows.Forms.RadioButton = {Me.optPlatra0, Me.optPlatra1,
           Me.optPlatra2, Me.optPlatra3, Me.optPlatra4, Me.optPlatra5, Me.optPlatra6, Me.optPlatra7, Me.optPlatra8, Me.optPlatra9, Me.optPlatra10, Me.optPlatra11,
           Me.optPlatra12, Me.optPlatra13, Me.optPlatra14, Me.optPlatra15, Me.optPlatra16,
           Me.optPlatra17}
        Dim optPlarad() As System.Windows.Forms.RadioButton = {Me.optPlarad0, Me.optPlarad1,
           Me.optPlarad2, Me.optPlarad3, Me.optPlarad4, Me.optPlarad5, Me.optPlarad6, Me.optPlarad7, Me.optPlarad8, Me.optPlarad9, Me.optPlarad10, Me.optPlarad11,
           Me.optPlarad12, Me.optPlarad13, Me.optPlarad14, Me.optPlarad15, Me.optPlarad16,
           Me.optPlarad17}
        Dim optAspekt() As System.Windows.Forms.RadioButton = {Me.optAspekt0, Me.optAspekt1,
           Me.optAspekt2, Me.optAspekt3, Me.optAspekt4, Me.optAspekt5, Me.optAspekt6}
        Dim optDom() As System.Windows.Forms.RadioButton = {Me.optDom0, Me.optDom1,
           Me.optDom2, Me.optDom3, Me.optDom4, Me.optDom5, Me.optDom6, Me.optDom7, Me.optDom8, Me.optDom9, Me.optDom10, Me.optDom11}
        Dim optZnak() As System.Windows.Forms.RadioButton = {Me.optZnak0, Me.optZnak1,
           Me.optZnak2, Me.optZnak3, Me.optZnak4, Me.optZnak5, Me.optZnak6, Me.optZnak7, Me.optZnak8, Me.optZnak9, Me.optZnak10, Me.optZnak11}
        Dim optP As Byte


        Me.MdiParent = frmAstrolog
        forma = "Szukanie"
        skalaFormy = lupka

        ' Only the exact colour 64,64,64 removes the background image; any other wybraneTlo keeps
        ' the image and sets a dark back colour.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If

        Me.txtDataP.Value = Now.Year
        Me.txtDataK.Value = Now.Year

        ' This local array holds only aspects 0 to 6, so a later aspect leaves ld unchanged; e.g.
        ' optAspekt3 checked gives ld = 4.
        For optP = 0 To 6
            If optAspekt(optP).Checked Then
                ld = optP + 1
            End If
        Next
        ' kszu becomes the checked index plus one, e.g. optPlatra14 gives 15; if none is checked,
        ' kszu keeps its old value.
        For optP = 0 To 17
            If optPlatra(optP).Checked Then
                kszu = optP + 1
            End If
        Next

        ustaw()

        ' Runs after ustaw, which changes only Checked, Enabled and text states, so the recorded
        ' geometry is the layout as the controls stand at load.
        Call wczytajSzukanieLocal()

    End Sub

    ''' <summary>
    ''' Each first-planet handler stores its index plus one in kszu and reruns ustaw. CheckedChanged
    ''' fires both when a button gains its check and when it loses it, so one click can run ustaw
    ''' twice.
    ''' </summary>
    Private Sub optPlatra0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra0.CheckedChanged
        kszu = 1
        ustaw()
    End Sub

    Private Sub optPlatra1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra1.CheckedChanged
        kszu = 2
        ustaw()
    End Sub

    Private Sub optPlatra2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra2.CheckedChanged
        kszu = 3
        ustaw()
    End Sub

    Private Sub optPlatra3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra3.CheckedChanged
        kszu = 4
        ustaw()
    End Sub

    Private Sub optPlatra4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra4.CheckedChanged
        kszu = 5
        ustaw()
    End Sub

    Private Sub optPlatra5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra5.CheckedChanged
        kszu = 6
        ustaw()
    End Sub

    Private Sub optPlatra6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra6.CheckedChanged
        kszu = 7
        ustaw()
    End Sub

    Private Sub optPlatra7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra7.CheckedChanged
        kszu = 8
        ustaw()
    End Sub

    Private Sub optPlatra8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra8.CheckedChanged
        kszu = 9
        ustaw()
    End Sub

    Private Sub optPlatra9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra9.CheckedChanged
        kszu = 10
        ustaw()
    End Sub

    Private Sub optPlatra10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra10.CheckedChanged
        kszu = 11
        ustaw()
    End Sub

    Private Sub optPlatra11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra11.CheckedChanged
        kszu = 12
        ustaw()
    End Sub

    Private Sub optPlatra15_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra15.CheckedChanged
        kszu = 16
        ustaw()
    End Sub

    Private Sub optPlatra16_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra16.CheckedChanged
        kszu = 17
        ustaw()
    End Sub

    Private Sub optPlatra14_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra14.CheckedChanged
        kszu = 15
        ustaw()
    End Sub

    Private Sub optPlatra17_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlatra17.CheckedChanged
        kszu = 18
        ustaw()
    End Sub

    ''' <summary>
    ''' Sets lszu to 1 for second-planet option 0, following the same index plus one rule as kszu,
    ''' and reruns ustaw.
    ''' </summary>
    Private Sub optPlarad0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPlarad0.CheckedChanged
        lszu = 1
        ustaw()
    End Sub

    ''' <summary>
    ''' Cancel clears gFlag and odkryj and closes this form. While the main window is hidden, it
    ''' reloads menu 1 when lw is "f", or otherwise reopens frmDane and writes its subtitle, and
    ''' then shows the main window again.
    ''' </summary>
    Private Sub cmdAnuluj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnuluj.Click
        gFlag = False
        odkryj = ""
        Me.Close()
        frmAstrolog.Hide()
        If lw = "f" Then
            Call wczytajMenu(1)
        Else
            frmDane.Show()
            Call wpiszPodtytuł()
        End If
        frmAstrolog.Show()
    End Sub
End Class
