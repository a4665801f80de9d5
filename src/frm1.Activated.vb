' Sizes and sets up the chart window each time it is activated, and repairs the coordinate fields
' in the foreign towns data file. On activation it first checks the screen resolution, which can
' close the program, switch to clock-only mode or flip the saved form orientation. It then picks a
' fixed width, height and formTyp from the current chart kind or, when zooming, scales to the main
' window through znajdzSkale. znajdzTyp sizes the main window frmAstrolog at the form's base sizes
' plus 20 wide and 70 high, the same margins znajdzSkale subtracts, so the two agree. All choices
' rest on shared state such as horoskop, lw, okresowe, orient and odkryj.
Partial Public Class frm1
    Inherits System.Windows.Forms.Form

    Private Sub naprawaBazyMiastZagranicznych()
        ' The record count assumes 64-byte records, so a 6400-byte file gives 100 records,
        ' numbered from 1.
        LastRecord = FileLen(Application.StartupPath & "\Towns.dat") / 64
        CurrentRecord = 1
        Do While CurrentRecord <= LastRecord
            FileGet(townsNum, objT, CurrentRecord)
            Towns = objT
            ' bkod is the zero-based record index, set before odkodujTown runs on this record and
            ' kept until kodujTown.
            bkod = CurrentRecord - 1
            odkodujTown()
            ' k1 records whether any field below was padded, so only changed records are written
            ' back.
            k1 = 0
            ' A longitude degree field that ends in a space is shifted right, so "12 " becomes "
            ' 12".
            If Microsoft.VisualBasic.Right(Towns.stopnieDlug, 1) = " " Then Towns.stopnieDlug = " " & Microsoft.VisualBasic.Left(Towns.stopnieDlug, 2) : k1 = 1
            If Towns.minutyDlug = "  " Then Towns.minutyDlug = "00" : k1 = 1
            If Towns.minutySzer = "  " Then Towns.minutySzer = "00" : k1 = 1
            ' A single-digit degree gets a leading zero inside the three-character field, so "  7"
            ' becomes " 07"; latitude below uses two characters, so " 4" becomes "04".
            If Len(Trim(Towns.stopnieDlug)) = 1 Then Towns.stopnieDlug = " 0" & Microsoft.VisualBasic.Right(Towns.stopnieDlug, 1) : k1 = 1
            If Towns.stopnieDlug = "   " Then Towns.stopnieDlug = " 00" : k1 = 1
            If Len(Trim(Towns.stopnieSzer)) = 1 Then Towns.stopnieSzer = "0" & Microsoft.VisualBasic.Right(Towns.stopnieSzer, 1) : k1 = 1
            If Towns.stopnieSzer = "  " Then Towns.stopnieSzer = "00" : k1 = 1
            ' The record is put back at the same position it was read from, so the file length and
            ' record numbering stay the same.
            If k1 = 1 Then FilePut(townsNum, objT, CurrentRecord)
            kodujTown()
            CurrentRecord = CurrentRecord + 1
        Loop
    End Sub
    Private Sub znajdzSkale()
        ' The margins of 20 and 70 undo those added in znajdzTyp, so the result is the form's base
        ' size at zoom 1.
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 70
        If (okresowe = "t" And grafik) Or lw = "@" Then
            ' In numeric use a true comparison is -1, so with lw "@" the base width is 990 - 268 =
            ' 722; otherwise it is 990.
            skalaX = Me.Width / (990 + 268 * (lw = "@"))
            skalaY = Me.Height / 660
        Else
            If (horoskop = "biorytmy" And (bior = 1 Or bior = 3)) Or (horoskop = "midpunktyRad" And sortuj) Then
                skalaX = Me.Width / 722
                skalaY = Me.Height / 540
            Else
                skalaX = Me.Width / 1270
                ' The base height grows by 120 to 660 for lw "3" or "v" or any horoskop ending in
                ' "mundoskop", and by 100 to 640 for a rectified radix; both together give 760.
                skalaY = Me.Height / (540 - 120 * (lw = "3" Or lw = "v" Or Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop") - 100 * (horoskop = "radix" And rektkol))
            End If
        End If
        ' skalaF takes the smaller factor, so the drawing keeps its aspect ratio and fits in both
        ' directions.
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
    End Sub
    Private Sub frm1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        WczytajTlo()
        forma = "Frm1"
        frmAstrolog.menuForm.Visible = True
        ' pixX and pixY are compared with the current screen, so a resolution change since they
        ' were read ends the program unless iDruk(18) is 2 or more.
        If (pixY <> My.Computer.Screen.Bounds.Height Or pixX <> My.Computer.Screen.Bounds.Width) And iDruk(18) < 2 Then
            MsgBox("Zmieniono rozdzielczość ekranu" & vbCrLf & "Program zostanie uruchomiony ponownie", MsgBoxStyle.Exclamation, "Zmiana rozdzielczości ekranu")
            wyrazOpa = "formularz"
            koniec()
            Exit Sub
        End If
        ' Only when both dimensions are below 1280 by 720 is the screen too small; a wide but
        ' short screen passes to the orientation check.
        If pixX < 1280 And pixY < 720 Then
            If pixX >= 800 And pixY >= 600 Then
                ' kalpix makes the warning appear only once, while the clock-only mode is forced
                ' on every activation.
                If kalpix = 0 Then MsgBox("Zbyt mała rozdzielczość ekranu: " & vbCrLf & "pionowa: " & pixY.ToString & " pixeli (minimum 720 pixeli)" & vbCrLf & "pozioma: " & pixX.ToString & " pixeli (minimum 1280 pixeli)" & vbCrLf & "Zostanie uruchomiony jedynie zegar astrologiczny bez tabeli aspektów", MsgBoxStyle.Critical, "Sprawdzanie rozdzielczości ekranu") : kalpix = 1
                lw = "z" : horoskop = "zegar" : zegasp = False
            Else
                ' When sclX is not 1 the message advises lowering the display scale instead of
                ' just closing.
                If sclX = 1 Then
                    MsgBox("Zbyt mała rozdzielczość ekranu: " & vbCrLf & "pionowa: " & pixY.ToString & " pixeli (minimum 720 pixeli)" & vbCrLf & "pozioma: " & pixX.ToString & " pixeli (minimum 1280 pixeli)" & vbCrLf & "Program Astrolog zostanie zamknęty", MsgBoxStyle.Critical, "Sprawdzanie rozdzielczości ekranu")
                    wyrazOpa = "meta"
                    koniec()
                Else
                    MsgBox("Zbyt mała rozdzielczość ekranu odczytywana przy zwiększonej skali: " & vbCrLf & "pionowa: " & pixY.ToString & " pixeli (minimum 720 pixeli)" & vbCrLf & "pozioma: " & pixX.ToString & " pixeli (minimum 1280 pixeli)" & vbCrLf & "Zmniejsz skalę do 100 % i korzystaj z maksymalizacji obrazu do pełnego ekranu", MsgBoxStyle.Critical, "Sprawdzanie rozdzielczości ekranu")
                    wyrazOpa = "meta"
                    koniec()
                End If
                Exit Sub
            End If
        Else
            ' Screens shorter than 1000 pixels but at least 1280 wide switch to horizontal layout,
            ' and the settings are saved at once so the next start keeps it.
            If pixY < 1000 And (orient = False Or (orient And lupOrient = False)) And pixX >= 1280 Then
                orient = True
                lupOrient = True
                iDruk(18) = 0
                ZapiszUstawienia()
                MsgBox("Mała rozdzielczość pionowa ekranu: " & vbCrLf & pixY.ToString & " pixeli (wymagane 1000 pixeli)" & vbCrLf & "Zmieniono orientację na poziomą", MsgBoxStyle.Exclamation, "Zmiana orientacji formularzy")
            ElseIf pixX < 1280 And (orient And lupOrient) And pixY >= 1000 Then
                orient = False
                lupOrient = False
                iDruk(18) = 1
                ZapiszUstawienia()
                MsgBox("Mała rozdzielczość pozioma ekranu: " & vbCrLf & pixX.ToString & " pixeli (wymagane 1280 pixeli)" & vbCrLf & "Zmieniono orientację na pionową", MsgBoxStyle.Exclamation, "Zmiana orientacji formularzy")
            End If
        End If
        Me.Left = 0 : Me.Top = 0
        If lupka Then 'jeśli chodzi o powiększanie obrazu
            znajdzSkale()
        Else
            If (okresowe = "t" And grafik) Or lw = "@" Or horoskop = "mundoskop" Or horoskop = "tmundoskop" Then
                ' A true comparison is -1, so @ and mundoskop charts get width 790 and formTyp 2,
                ' while periodic graphics get 990 and formTyp 5.
                Me.Width = 990 + 200 * (lw = "@" Or horoskop = "mundoskop" Or horoskop = "tmundoskop")
                Me.Height = 660
                formTyp = 5 + 3 * (lw = "@" Or horoskop = "mundoskop" Or horoskop = "tmundoskop")
            ElseIf horoskop = "radix" And rektkol Then
                Me.Width = 790
                Me.Height = 640
                formTyp = 1
                'jeżeli program nie okresowy, to sprawdzenie czy jest tak mały jak przy tworzeniu
            ElseIf ((horoskop = "tranzegar" Or (horoskop = "zegar" And Not (rektzeg And odkryj = "2zegary")) Or horoskop = "kontaktzegar") And zegasp = False) Or (horoskop = "biorytmy" And (bior = 1 Or bior = 3)) Or (horoskop = "midpunktyRad" And sortuj) Or (horoskop = "horefemer" And odkryj = "ciagly") Then
                Me.Width = 790
                Me.Height = 540
                formTyp = 0
            ElseIf horoskop = "doradixu" And lw = "r" And aw = "l" Then
                Me.Width = 790
                Me.Height = 540
                formTyp = 0
            Else
                ' Vertical orientation uses a tall 790 by 940 form; horizontal uses 1270 wide and
                ' 540 high, or 660 with formTyp 9 for lw "3" or "v", otherwise formTyp 7.
                If orient = False Then
                    Me.Width = 790
                    Me.Height = 940
                    formTyp = 3
                Else
                    Me.Width = 1270
                    Me.Height = 540 - 120 * (lw = "3" Or lw = "v")
                    formTyp = 7 - 2 * (lw = "3" Or lw = "v")
                End If
            End If
            ' The astropas panel sits along the bottom edge in vertical layout and along the right
            ' edge in horizontal layout.
            If lw = "v" And horoskop = "astrokar" Then
                If orient = False Then
                    frmAstropas.Top = Me.Bottom - frmAstropas.Height
                    frmAstropas.Left = Me.Left : frmAstropas.Show()
                Else
                    frmAstropasH.Top = Me.Top
                    frmAstropasH.Left = Me.Left + Me.Width - frmAstropasH.Width : frmAstropasH.Show()
                End If
            End If
        End If
        ' Chart shortcut keys stay active only while one of these chart kinds is shown; other
        ' views clear them, so the keys cannot start a chart from a view that does not use them.
        If horoskop = "radix" Or horoskop = "tranzyty" Or horoskop = "solariusz" Or horoskop = "lunariusz" Or horoskop = "szukAspPla" Or horoskop = "progrSek" Or horoskop = "dyrekPry" Or horoskop = "mundoskop" Then
            formFrm1 = True
            frmAstrolog.mnuSolariusz.ShortcutKeys = Keys.Control + Keys.S
            frmAstrolog.mnuLunariusz.ShortcutKeys = Keys.Control + Keys.L
            frmAstrolog.mnuRadix.ShortcutKeys = Keys.Control + Keys.R
            frmAstrolog.mnuHoroskopTranzytowy.ShortcutKeys = Keys.Control + Keys.T
            frmAstrolog.mnuSzukAspPla.ShortcutKeys = Keys.Control + Keys.A
            frmAstrolog.mnuHorProgSek.ShortcutKeys = Keys.Control + Keys.P
            frmAstrolog.mnuHorDyrekPry.ShortcutKeys = Keys.Control + Keys.D
            frmAstrolog.mnuMundoskop.ShortcutKeys = Keys.Control + Keys.M
        Else
            formFrm1 = False
            frmAstrolog.mnuSolariusz.ShortcutKeys = Keys.None
            frmAstrolog.mnuLunariusz.ShortcutKeys = Keys.None
            frmAstrolog.mnuRadix.ShortcutKeys = Keys.None
            frmAstrolog.mnuHoroskopTranzytowy.ShortcutKeys = Keys.None
            frmAstrolog.mnuSzukAspPla.ShortcutKeys = Keys.None
            frmAstrolog.mnuHorProgSek.ShortcutKeys = Keys.None
            frmAstrolog.mnuHorDyrekPry.ShortcutKeys = Keys.None
            frmAstrolog.mnuMundoskop.ShortcutKeys = Keys.None
        End If
    End Sub
    ''' <summary>
    ''' The branches mirror the form sizing in frm1_Activated, each main window size being the form
    ''' size plus 20 by 70, so 810 by 610 matches 790 by 540.
    ''' </summary>
    Sub znajdzTyp()
        If ((horoskop = "tranzegar" Or (horoskop = "zegar" And Not (rektzeg And odkryj = "2zegary")) Or horoskop = "kontaktzegar") And zegasp = False) Or (horoskop = "biorytmy" And (bior = 1 Or bior = 3)) Or (horoskop = "midpunktyRad" And sortuj) Or ((horoskop = "horefemer" Or lw = "t" Or lw = "o" Or lw = "j") And odkryj = "ciagly") Or ((odkryj = "doradixu" Or odkryj = "radix") And lw = "r" And aw = "l") Then
            frmAstrolog.Width = 810
            ' When Val(WinVers) is 6.1 the comparison adds -1, making the window one pixel
            ' shorter.
            frmAstrolog.Height = 610 + (Val(WinVers) = 6.1)
        ElseIf horoskop = "doradixu" And aw = "l" Then
            frmAstrolog.Width = 810
            frmAstrolog.Height = 610 + (Val(WinVers) = 6.1)
        ElseIf horoskop = "radix" And rektkol Then
            frmAstrolog.Width = 810
            frmAstrolog.Height = 710 + (Val(WinVers) = 6.1)
        ElseIf horoskop = "jonas" Or horoskop = "mundoskop" Or horoskop = "tmundoskop" Then
            frmAstrolog.Width = 810
            frmAstrolog.Height = 730 + (Val(WinVers) = 6.1)
        ElseIf okresowe = "t" And grafik Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 730 + (Val(WinVers) = 6.1)
        Else
            If orient = False And pixY > 1000 Then
                frmAstrolog.Width = 810
                frmAstrolog.Height = 1010 + (Val(WinVers) = 6.1)
            Else
                frmAstrolog.Width = 1290
                ' For lw "3" or "v" the height becomes 610 + 120 = 730, matching the 660-high
                ' horizontal form.
                frmAstrolog.Height = 610 - 120 * (lw = "3" Or lw = "v") + (Val(WinVers) = 6.1)
            End If
        End If
    End Sub
End Class
