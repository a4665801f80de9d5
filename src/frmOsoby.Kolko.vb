' Handles picking a person in the dgvOsoby grid and paints the chart wheel on panKolko. A grid
' click finds the clicked id. It then either loads that record of selekt.dat into Selekt and plan
' for comparison, or passes display to wyswietlSelekt or wyswietlOsobe. The paint handler reads
' Osoby while SelNum is 0, and reads Selekt once the click handler has opened selekt.dat and made
' SelNum nonzero, so a click must come before a Selekt record is drawn. Painting draws 30-degree
' ticks, twelve lines from the dom fields and glyphs from zzod and pla, all turned by dom1, then
' shows any warnings pending in byk and konwert.
Imports System.Drawing.Color
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class frmOsoby
    Inherits System.Windows.Forms.Form

#Region "Wyświetlenie osoby   "
    '***********  Wyświetlenie rekordu po wybraniu osoby w dgvOsoby
    Private Sub dgvOsoby_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOsoby.CellClick
        ' A set byk flag is reported here once and cleared, so later clicks and the paint handler
        ' do not repeat the warning.
        If byk Then
            MsgBox("Spis " & spis0 & " wymaga sprawdzenia i korekty" & vbCrLf & "Uruchom opcję menu Sprawdzenie i korekta spisów", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Błąd pliku spisu tematycznego")
            byk = False
        End If
        ' The id cell of the clicked row becomes the record number used for selekt.dat below.
        ' CShort limits it to the Short range, so a larger id raises an overflow.
        CurrentRecord = CShort(dgvOsoby.CurrentRow.Cells("id").Value)
        PorownywanyRecord = CurrentRecord
        ' Scans the first LastRecord rows for the one whose first column equals the id, giving its
        ' 1-based position in ij and AktualnyRecord. If no row matches, both keep their previous
        ' values.
        For nr As Short = 1 To LastRecord
            If CurrentRecord = CShort(dgvOsoby.Item(0, nr - 1).Value) Then
                ij = nr
                AktualnyRecord = ij
                Exit For
            End If
        Next
        ' In browse mode the browse handler runs before the record is shown below.
        If optPrzeglądaj.Checked = True Then
            cmdPrzegladaj_Click(sender, e)
        End If
        If CurrentRecord > 0 Then
            ' And evaluates both checks. Only with both options set does the click load the record
            ' for comparison instead of displaying it.
            If opt8.Checked = True And optWyszukaj.Checked = True Then
                ' The selection file is opened on first use and left open. SelNum then stays
                ' nonzero, which sends later clicks to wyswietlSelekt and makes the paint handler
                ' draw from Selekt.
                If SelNum = 0 Then
                    SelNum = FreeFile()
                    ' Random access with 270-byte records, opened shared for read and write.
                    ' Record n starts at byte (n-1)*270, so id 3 reads bytes 540 to 809.
                    FileOpen(SelNum, Application.StartupPath & "\selekt.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
                End If
                ' Reads record number CurrentRecord into objSel, which is then copied into Selekt.
                FileGet(SelNum, objSel, CurrentRecord)
                Selekt = objSel
                txtPorównanie.Text = Trim(Selekt.imie) & " " & Trim(Selekt.nazwisko)
                ' plan(1) to plan(12) take the Selekt fields in this fixed order, with dom1 in
                ' plan(13) and dom4 in plan(14).
                plan(1) = Selekt.slonce
                plan(2) = Selekt.ksiezyc
                plan(3) = Selekt.merkury
                plan(4) = Selekt.wenus
                plan(5) = Selekt.mars
                plan(6) = Selekt.ceres
                plan(7) = Selekt.jowisz
                plan(8) = Selekt.saturn
                plan(9) = Selekt.uran
                plan(10) = Selekt.neptun
                plan(11) = Selekt.pluton
                plan(12) = Selekt.eris
                plan(13) = Selekt.dom1
                plan(14) = Selekt.dom4
            Else
                ' Outside comparison mode the display follows the file state: wyswietlSelekt once
                ' selekt.dat is open, otherwise wyswietlOsobe.
                If SelNum > 0 Then
                    wyswietlSelekt()
                Else
                    wyswietlOsobe()
                End If
            End If
        End If
    End Sub
#End Region


    '************  Kółko horoskopu
    Private Sub panKolko_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles panKolko.Paint
        ' sec holds the ring index of each body slot, x holds the slot longitudes and x0c holds
        ' the angles of the twelve lines.
        Dim sec(18) As Integer
        Dim j, k, cof, cof1, znak, znak0 As Integer
        Dim pla1 As String
        Dim asck, Dew, Dsc, GS, mck, R, x1, x2, xx, xx0, xx1, xx2, y0, y1, y2, yy, yy1, yy2 As Single
        Dim x(18) As Double
        Dim x0c(18) As Double
        Dim d0, fdz, k0, kat As Double
        ' The caller's scales are saved and both set to 1 while drawing. mck keeps the saved
        ' skalaY and scales every font size and glyph offset below. Both exit paths restore the
        ' two values.
        asck = skalaX
        mck = skalaY
        skalaX = 1
        skalaY = 1
        panKolko.BackColor = kolorekTla
        panKolko.ForeColor = atrament
        ' With an empty list nothing is drawn. wyraz is set to "osoby" before the message, so
        ' the repaints it causes skip it until another list is picked.
        If LastRecord = 0 Then
            skalaX = asck
            skalaY = mck
            If wyraz <> "osoby" Then
                wyraz = "osoby"
                MsgBox("Spis danych horoskopowych jest pusty", MsgBoxStyle.Information, "Spis danych horoskopowych " & spis0)
                Exit Sub
            End If
        Else
            ' Geometry comes from the panel width. For a width of 424, R is 200 (outer circle), GS
            ' is 169.6 (inner circle and body dots), Dew is 184.8 (midway, for zzod glyphs) and
            ' Dsc is about 60.6 (innermost circle).
            xx0 = panKolko.Width / 2 - 2
            y0 = panKolko.Height / 2 - 2
            R = panKolko.Width / 2.12
            GS = panKolko.Width / 2.5
            Dew = (R + GS) / 2
            Dsc = panKolko.Width / 7
            ' d0 is the rotation origin: Val of dom1 from the active record, or 0 when sysdom is
            ' "B". Val reads only the leading number of the field.
            If SelNum = 0 Then
                If Osoby.sysdom <> "B" Then
                    d0 = Val(Osoby.dom1)
                Else
                    d0 = 0
                End If
            Else
                If Selekt.sysdom <> "B" Then
                    d0 = Val(Selekt.dom1)
                Else
                    d0 = 0
                End If
            End If
            ' znak0 is the zzod offset, wrapped into 0..11 even when negative. d0 = 95 gives 3 - 2
            ' = 1; d0 = 10 gives -2, then -2 - 12*(-1) = 10.
            znak0 = Int(d0 / 30) - 2
            znak0 -= 12 * Int(znak0 / 12)
            ' kat is d0 within its 30-degree division, so d0 = 95 gives 5. The second reduction
            ' leaves a value already below 30 unchanged.
            kat = d0 - 30 * Int(d0 / 30)
            kat -= 360 * Int(kat / 360)
            kredka(16)
            ' barwa is overwritten with frm1.ForeColor, so the ticks use the form's text colour.
            barwa = frm1.ForeColor
            ' Twelve ticks run from R to GS at kat + 30, kat + 60 and so on, so the division
            ' boundaries turn with d0. With kat = 5 they sit at 35, 65, up to 365.
            For j = 30 To 360 Step 30
                xx1 = xx0 + fnx(R, j + kat)
                yy1 = y0 + fny(R, j + kat)
                xx2 = xx0 + fnx(GS, j + kat)
                yy2 = y0 + fny(GS, j + kat)
                e.Graphics.DrawLine(New Pen(barwa, 1), xx1, yy1, xx2, yy2)
            Next j
            kredka(16)

            ' Lines are drawn only when sysdom is not "B". With "B" no lines appear and d0 is 0.
            If SelNum = 0 Then
                If Osoby.sysdom <> "B" Then
                    ' Slots 7 to 12 take dom1 to dom6 plus 180, so each line has an opposite half
                    ' a turn away. All slots are taken relative to d0, which puts slot 1 at 0.
                    x0c(1) = 0
                    x0c(2) = Val(Osoby.dom2) - d0
                    x0c(3) = Val(Osoby.dom3) - d0
                    x0c(4) = Val(Osoby.dom4) - d0
                    x0c(5) = Val(Osoby.dom5) - d0
                    x0c(6) = Val(Osoby.dom6) - d0
                    x0c(7) = Val(Osoby.dom1) + 180 - d0
                    x0c(8) = Val(Osoby.dom2) + 180 - d0
                    x0c(9) = Val(Osoby.dom3) + 180 - d0
                    x0c(10) = Val(Osoby.dom4) + 180 - d0
                    x0c(11) = Val(Osoby.dom5) + 180 - d0
                    x0c(12) = Val(Osoby.dom6) + 180 - d0
                    For j = 1 To 12  'wyrównanie pól 180 stopni przeciwlegle
                        ' Each angle is wrapped into 0..360 and then turned by 90, so slot 1 lands
                        ' at 90. With dom1 = 350 and dom2 = 20, slot 2 is -330, wraps to 30 and is
                        ' drawn at 120.
                        x0c(j) = x0c(j) - 360 * Int(x0c(j) / 360) + 90
                        x1 = xx0 - fnx(Dsc, x0c(j))
                        y1 = y0 + fny(Dsc, x0c(j))
                        x2 = xx0 - fnx(GS, x0c(j))
                        y2 = y0 + fny(GS, x0c(j))
                        ' Slots 1 and 7, and slots 4 and 10, are drawn 2 wide after kredka(12) and
                        ' kredka(13). All other slots are drawn 1 wide after kredka(16).
                        If j = 1 Or j = 7 Then
                            grubosc = 2
                            kredka(12)
                        ElseIf j = 4 Or j = 10 Then
                            grubosc = 2
                            kredka(13)
                        Else
                            grubosc = 1
                            kredka(16)
                        End If
                        e.Graphics.DrawLine(New Pen(barwa, grubosc), x2, y2, x1, y1)
                    Next j

                End If
            Else
                ' Same line drawing as above, reading the dom fields of Selekt.
                If Selekt.sysdom <> "B" Then
                    x0c(1) = 0
                    x0c(2) = Val(Selekt.dom2) - d0
                    x0c(3) = Val(Selekt.dom3) - d0
                    x0c(4) = Val(Selekt.dom4) - d0
                    x0c(5) = Val(Selekt.dom5) - d0
                    x0c(6) = Val(Selekt.dom6) - d0
                    x0c(7) = Val(Selekt.dom1) + 180 - d0
                    x0c(8) = Val(Selekt.dom2) + 180 - d0
                    x0c(9) = Val(Selekt.dom3) + 180 - d0
                    x0c(10) = Val(Selekt.dom4) + 180 - d0
                    x0c(11) = Val(Selekt.dom5) + 180 - d0
                    x0c(12) = Val(Selekt.dom6) + 180 - d0
                    For j = 1 To 12  'wyrównanie pól 180 stopni przeciwlegle
                        x0c(j) = x0c(j) - 360 * Int(x0c(j) / 360) + 90
                        x1 = xx0 - fnx(Dsc, x0c(j))
                        y1 = y0 + fny(Dsc, x0c(j))
                        x2 = xx0 - fnx(GS, x0c(j))
                        y2 = y0 + fny(GS, x0c(j))
                        If j = 1 Or j = 7 Then
                            grubosc = 2
                            kredka(12)
                        ElseIf j = 4 Or j = 10 Then
                            grubosc = 2
                            kredka(13)
                        Else
                            grubosc = 1
                            kredka(16)
                        End If
                        e.Graphics.DrawLine(New Pen(barwa, grubosc), x2, y2, x1, y1)
                    Next j

                End If
            End If
            ' Twelve zzod glyphs sit at radius Dew, 15 degrees into each division, with x mirrored
            ' about xx0 and shifted 2 pixels left.
            For j = 1 To 12
                xx = (xx0 - fnx(Dew, 15 - kat + 30 * j)) - 2
                yy = y0 + fny(Dew, 15 - kat + 30 * j)
                fontName = "Astrolog1"
                fontSize = 11 * mck
                ' Maps znak0 + j (1..23) onto 1..12: sums up to 12 stay, and 13 to 23 lose 12. So
                ' znak0 = 10 and j = 5 give 15 - 12 = 3, the third character of zzod.
                znak = znak0 + j - 12 * Int((znak0 + j) / 13)
                kredka(9 * kolor)
                e.Graphics.DrawString(Mid(zzod, znak, 1), New System.Drawing.Font(fontName, fontSize, fontStyl), New SolidBrush(barwa), New PointF(xx - 7 * mck, yy - 7 * mck))
            Next j

            ' k0 applies to the bodies the same d0 rotation plus 90 used for the lines, so a body
            ' at d0 lands where slot 1 is drawn.
            k0 = 90 - d0
            fdz = Val(Osoby.ksiezyc) - Val(Osoby.slonce)
            fdz -= 360 * Int(fdz / 360)
            If SelNum = 0 Then
                x(1) = Val(Osoby.slonce)
                x(2) = Val(Osoby.ksiezyc)
                x(3) = Val(Osoby.merkury)
                x(4) = Val(Osoby.wenus)
                x(5) = Val(Osoby.mars)
                ' In VB True converts to -1, so a field of exactly seven spaces gives 0 - 1000 *
                ' -1 = 1000, the marker for a missing position; any other content adds 0. The
                ' wezel and lilith fields are compared with six spaces instead.
                x(6) = Val(Osoby.ceres) - 1000 * (Osoby.ceres = "       ")
                x(7) = Val(Osoby.jowisz)
                x(8) = Val(Osoby.saturn)
                x(9) = Val(Osoby.uran)
                x(10) = Val(Osoby.neptun)
                x(11) = Val(Osoby.pluton) - 1000 * (Osoby.pluton = "       ")
                x(12) = Val(Osoby.eris) - 1000 * (Osoby.eris = "       ")
                x(15) = Val(Osoby.wezel) - 1000 * (Osoby.wezel = "      ")
                x(16) = Val(Osoby.lilith) - 1000 * (Osoby.lilith = "      ")
                x(17) = Val(Osoby.chiron) - 1000 * (Osoby.chiron = "       ")
            Else
                x(1) = Val(Selekt.slonce)
                x(2) = Val(Selekt.ksiezyc)
                x(3) = Val(Selekt.merkury)
                x(4) = Val(Selekt.wenus)
                x(5) = Val(Selekt.mars)
                ' As above, a blank field in these slots becomes the 1000 marker.
                x(6) = Val(Selekt.ceres) - 1000 * (Selekt.ceres = "       ")
                x(7) = Val(Selekt.jowisz)
                x(8) = Val(Selekt.saturn)
                x(9) = Val(Selekt.uran)
                x(10) = Val(Selekt.neptun)
                x(11) = Val(Selekt.pluton) - 1000 * (Selekt.pluton = "       ")
                x(12) = Val(Selekt.eris) - 1000 * (Selekt.eris = "       ")
                x(15) = Val(Selekt.wezel) - 1000 * (Selekt.wezel = "      ")
                x(16) = Val(Selekt.lilith) - 1000 * (Selekt.lilith = "      ")
                x(17) = Val(Selekt.chiron) - 1000 * (Selekt.chiron = "       ")
            End If
            ' Slot 18 is the point opposite slot 15, so 250 gives 430 - 360 = 70. A missing slot
            ' 15 leaves slot 18 missing too.
            If x(15) < 1000 Then
                x(18) = (x(15) + 180) - 360 * Int((x(15) + 180) / 360)
            Else
                x(18) = 1000
            End If
            ' Slots 13 and 14 are never assigned in this method and are skipped, as are missing
            ' slots. Each drawn body gets a 3 by 3 dot on the GS circle at k0 + x(j).
            For j = 1 To 18
                sec(j) = 0
                If j = 13 Or j = 14 Or x(j) = 1000 Then GoTo klops
                xx = xx0 - fnx(GS, k0 + x(j)) - 1.5
                yy = y0 + fny(GS, k0 + x(j)) - 1.5
                barwa2(j)
                grubosc = 1 - lupka
                e.Graphics.DrawEllipse(New Pen(barwa, grubosc), xx, yy, 3, 3)
laba:
                ' Ring assignment: sec(j) starts at 0, and each clash with an earlier body on the
                ' same ring moves it one ring inward and restarts the scan from k = 1. It stops on
                ' the lowest ring without a clash; this always ends, because sec(j) only grows and
                ' there are finitely many earlier bodies.
                For k = 1 To j - 1
                    ' Missing earlier bodies are ignored. Slot 13 counts only when sd ends in
                    ' "MC", and slot 14 only when sd ends in "sc".
                    If x(k) = 1000 Or (k = 13 And Strings.Right(sd, 2) <> "MC") Or (k = 14 And Strings.Right(sd, 2) <> "sc") Then GoTo fuck
                    ' With True as -1, the clash width is 9 + 2 * sec(j) degrees on rings 0 to 4
                    ' (9, 11, 13, 15, 17) and 20 degrees from ring 5 on.
                    cof = 9 - 2 * sec(j) * (sec(j) < 5) - 11 * (sec(j) > 4)
                    cof1 = 360 - cof
                    ' And binds tighter than Or, so a clash is a gap under cof, or over 360 - cof,
                    ' on the same ring. The second case catches the wrap at 0: bodies at 358 and 3
                    ' differ by 355, which exceeds 351, so they clash.
                    If Abs(x(j) - x(k)) < cof And sec(j) = sec(k) Or Abs(x(j) - x(k)) > cof1 And sec(j) = sec(k) Then
                        sec(j) = sec(j) + 1
                        GoTo laba
                    End If
fuck:
                Next
                ' Each ring moves the glyph 13 * mck further in from GS - 9 * mck. With mck 1, GS
                ' 169.6 and ring 2, the radius is 134.6.
                xx = xx0 - 9 * mck - fnx(GS - (9 * mck) - 13 * mck * sec(j), k0 + x(j))
                yy = y0 - 7 * mck + fny(GS - (9 * mck) - 13 * mck * sec(j), k0 + x(j))
                barwa2(j)
                fontName = "Astrolog1"
                fontSize = 11 * mck
                Using fnt As New System.Drawing.Font(fontName, fontSize, fontStyl), pedzel As New SolidBrush(barwa)
                    ' The body glyph is character j of pla in the Astrolog1 font, drawn in the
                    ' colour set by barwa2(j).
                    e.Graphics.DrawString(Mid(pla, j, 1), fnt, pedzel, New PointF(xx, yy))
                End Using
                ' Slots 3 to 12 also get a small Arial mark: the last character of their field
                ' when it is not a space, otherwise nothing. It is drawn 12 * mck right and 7 *
                ' mck below the glyph.
                If j > 2 And j < 13 Then
                    If SelNum = 0 Then
                        Select Case j
                            Case 3
                                If Strings.Right(Osoby.merkury, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.merkury, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 4
                                If Strings.Right(Osoby.wenus, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.wenus, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 5
                                If Strings.Right(Osoby.mars, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.mars, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 6
                                If Strings.Right(Osoby.ceres, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.ceres, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 7
                                If Strings.Right(Osoby.jowisz, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.jowisz, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 8
                                If Strings.Right(Osoby.saturn, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.saturn, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 9
                                If Strings.Right(Osoby.uran, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.uran, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 10
                                If Strings.Right(Osoby.neptun, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.neptun, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 11
                                If Strings.Right(Osoby.pluton, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.pluton, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 12
                                If Strings.Right(Osoby.eris, 1) <> " " Then
                                    pla1 = Strings.Right(Osoby.eris, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 15
                                pla1 = Strings.Right(Osoby.chiron, 1)
                            Case Else
                                pla1 = ""
                        End Select
                    Else
                        Select Case j
                            Case 3
                                If Strings.Right(Selekt.merkury, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.merkury, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 4
                                If Strings.Right(Selekt.wenus, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.wenus, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 5
                                If Strings.Right(Selekt.mars, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.mars, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 6
                                If Strings.Right(Selekt.ceres, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.ceres, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 7
                                If Strings.Right(Selekt.jowisz, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.jowisz, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 8
                                If Strings.Right(Selekt.saturn, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.saturn, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 9
                                If Strings.Right(Selekt.uran, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.uran, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 10
                                If Strings.Right(Selekt.neptun, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.neptun, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 11
                                If Strings.Right(Selekt.pluton, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.pluton, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 12
                                If Strings.Right(Selekt.eris, 1) <> " " Then
                                    pla1 = Strings.Right(Selekt.eris, 1)
                                Else
                                    pla1 = ""
                                End If
                            Case 15
                                pla1 = Strings.Right(Selekt.chiron, 1)
                            Case Else
                                pla1 = ""
                        End Select

                    End If
                    kredka(12 * kolor)
                    fontName = "Arial"
                    fontSize = 6 * mck
                    e.Graphics.DrawString(pla1, New System.Drawing.Font(fontName, fontSize, fontStyl), New SolidBrush(barwa), New PointF(xx + (12 * mck), yy + (7 * mck)))
                End If
klops:
            Next
            ' The outer, inner and innermost circles are drawn last, over the ticks and lines.
            kredka(16)
            e.Graphics.DrawEllipse(New Pen(barwa), xx0 - R, y0 - R, 2 * R, 2 * R)
            e.Graphics.DrawEllipse(New Pen(barwa), xx0 - GS, y0 - GS, 2 * GS, 2 * GS)
            e.Graphics.DrawEllipse(New Pen(barwa), xx0 - Dsc, y0 - Dsc, 2 * Dsc, 2 * Dsc)
            ' byk is cleared before the repair warning is shown, so it appears once per
            ' flag set.
            Dim byk1 As Boolean = byk
            byk = False
            If byk1 Then
                MsgBox("Spis " & spis0 & " wymaga sprawdzenia i korekty" & vbCrLf & "Uruchom opcję menu Sprawdzenie i korekta spisów", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Błąd pliku spisu tematycznego")
            End If
            ' A pending konwert is shown once, with wording that depends on whether the repair
            ' warning was also shown. spis0 is then stored in konwertuj at the first index whose
            ' spistemat entry matches, and konwers is set. With no match, konwertuj is left
            ' unchanged.
            If konwert > 0 Then
                konwert = 0
                If byk1 Then
                    MsgBox("Spis tematyczny " & spis0 & " wymaga ponadto konwersji " & vbCrLf & "Uruchom konwersję z menu Spisy - Konwersja spisów tematycznych", MsgBoxStyle.Exclamation, "Spis tematyczny " & spis0)
                Else
                    MsgBox("Spis tematyczny " & spis0 & " wymaga konwersji " & vbCrLf & "Uruchom konwersję z menu Spisy - Konwersja spisów tematycznych", MsgBoxStyle.Exclamation, "Spis tematyczny " & spis0)
                End If
                For j = 1 To spistem
                    If spistemat(j) = spis0 Then
                        konwertuj(j) = spis0
                        Exit For
                    End If
                Next
                konwert = 0
                konwers = True
            End If
            byk = False
            skalaX = asck
            skalaY = mck
        End If
    End Sub
    '*********  Wybór spisu
    Private Sub cboSpisy_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSpisy.DropDown
    End Sub

#Region "         Radio Button'y"


#End Region


End Class
