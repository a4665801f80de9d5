' Loads a saved horoscope project chosen in cboProjekt from a random-access file of 182-byte
' records and shows its birth data, planet positions and house cusps on the form. It also keeps
' the extra-planet checkboxes and the house rows consistent while the user edits. The file handle
' lives in Deklar.projektNum: the first selection opens it and cmdWyjscie_Click closes it,
' resetting it to 0 so the next selection reopens it. Each position passes through the shared
' Deklar.i and Deklar.plan slot and a call to wyliczanka. Afterwards x0, y0 and Deklar.k pick
' two-character cells of Deklar.ng and one character of Deklar.zzod for the s, m and z lists. The
' five extra-planet boxes form a chain in the order lblPlaneta9, 10, 11, 6, 12, and each house
' cusp also fills the opposite house with the sign six places away.
Partial Friend Class frmProjekt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the record number from the bracketed suffix of the selected text, loads that record,
    ''' then fills every control on the form. The last character is dropped as the closing bracket,
    ''' and the opening bracket must lie within the last seven characters, so at most five digits
    ''' fit.
    ''' </summary>
    Private Sub cboProjekt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboProjekt.SelectedIndexChanged
        ' An empty selection only beeps; nothing is loaded and no control is cleared.
        If cboProjekt.Text = "" Then
            Beep()
            Exit Sub
        End If
        '==== pobierz zaznaczny rekord
        num = Mid(Microsoft.VisualBasic.Right(cboProjekt.Text, 7), 1, 6)
        ' Worked example: for "...ki [12]", Right 7 gives "ki [12]" and Mid 1–6 gives "ki [12".
        ' This loop strips it to "[12", and dropping the "[" leaves "12".
        Do While Microsoft.VisualBasic.Left(num, 1) <> "["
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        Loop
        ' obecnyRecord is the 1-based record index used by both FileGet calls below.
        obecnyRecord = Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(num, Len(num) - 1))
        '===== OTWÓRZ BAZĘ Z PROJEKTAMI
        If Deklar.projektNum = 0 Then
            ' The handle is opened once and kept across selections; only a value of 0 in
            ' Deklar.projektNum makes this branch open the file again.
            Deklar.projektNum = FreeFile()
            ' With random mode and record length 182, record n starts at byte (n-1)*182; for
            ' example, record 12 starts at byte 2002. Each record read must fit in those 182
            ' bytes.
            FileOpen(Deklar.projektNum, (Application.StartupPath & "\osoby\Projekt.txt"), OpenMode.Random, OpenAccess.ReadWrite,
        OpenShare.Shared, 182)
        End If
        '===== POBIERZ DANE NA TEMAT PRrJEKTU DO ZMIENNEJ
        FileGet(Deklar.projektNum, Deklar.Projekt, obecnyRecord)
        ' Both reads fetch the same record, and Deklar.Projekt ends up holding the objPro copy,
        ' which supplies every field shown below.
        FileGet(Deklar.projektNum, Deklar.objPro, obecnyRecord)
        Deklar.Projekt = Deklar.objPro
        '==== WPISZ DANE PODSTAWOWE
        txtImieNazwisko.Text = Deklar.Projekt.imienazwisko
        ' Trim strips surrounding spaces the record fields may carry; the name on the previous
        ' line is copied without trimming.
        txtDzien.Text = Microsoft.VisualBasic.Trim(Deklar.Projekt.dzien)
        txtMiesiac.Text = Microsoft.VisualBasic.Trim(Deklar.Projekt.miesiac)
        txtRok.Text = Microsoft.VisualBasic.Trim(Deklar.Projekt.rok)
        txtGodzina.Text = Microsoft.VisualBasic.Trim(Deklar.Projekt.godzina)
        txtMinuty.Text = Microsoft.VisualBasic.Trim(Deklar.Projekt.minuty)
        txtSekundy.Text = Microsoft.VisualBasic.Trim(Deklar.Projekt.sekundy)
        txtMiejscowosc.Text = Microsoft.VisualBasic.Trim(Deklar.Projekt.miejscowosc)
        '==== UWZGLĘDNIENIE OPCJI DLA PLANET DODATKOWYCH
        If Microsoft.VisualBasic.Val(Deklar.Projekt.ir) = 1 Then '==== DODANE PLANETY ZAAWANSOWANE
            ' When ir is 1, ip decides which extra planets are on. A value of 8 turns none on, 9
            ' turns on lblPlaneta9, and each higher value adds the next box in the order 10, 11,
            ' 6, so 12 leaves only lblPlaneta12 off; any other ip leaves the boxes as they were.
            ' Setting Checked fires the CheckedChanged handlers, which blank those rows, so the
            ' boxes must be set before the positions are filled.
            If Microsoft.VisualBasic.Val(Deklar.Projekt.ip) = 8 Then
                lblPlaneta9.Checked = 0
                lblPlaneta10.Checked = 0
                lblPlaneta11.Checked = 0
                lblPlaneta6.Checked = 0
                lblPlaneta12.Checked = 0
            ElseIf Microsoft.VisualBasic.Val(Deklar.Projekt.ip) = 9 Then
                ' Assigning 1 converts to True and 0 to False.
                lblPlaneta9.Checked = 1
                lblPlaneta10.Checked = 0
                lblPlaneta11.Checked = 0
                lblPlaneta6.Checked = 0
                lblPlaneta12.Checked = 0
            ElseIf Microsoft.VisualBasic.Val(Deklar.Projekt.ip) = 10 Then
                lblPlaneta9.Checked = 1
                lblPlaneta10.Checked = 1
                lblPlaneta11.Checked = 0
                lblPlaneta6.Checked = 0
                lblPlaneta12.Checked = 0
            ElseIf Microsoft.VisualBasic.Val(Deklar.Projekt.ip) = 11 Then
                lblPlaneta9.Checked = 1
                lblPlaneta10.Checked = 1
                lblPlaneta11.Checked = 1
                lblPlaneta6.Checked = 0
                lblPlaneta12.Checked = 0
            ElseIf Microsoft.VisualBasic.Val(Deklar.Projekt.ip) = 12 Then
                lblPlaneta9.Checked = 1
                lblPlaneta10.Checked = 1
                lblPlaneta11.Checked = 1
                lblPlaneta6.Checked = 1
                lblPlaneta12.Checked = 0
            End If
        Else   '==== DODANE PLANETY KLASYCZNE
            ' Any ir other than 1 turns on all five extra planets.
            lblPlaneta9.Checked = 1
            lblPlaneta10.Checked = 1
            lblPlaneta11.Checked = 1
            lblPlaneta6.Checked = 1
            lblPlaneta12.Checked = 1
        End If
        '==== WPISZ POŁOŻENIA PLANET
        Deklar.i = 1
        ' Every position follows the same pattern: store the record field in Deklar.plan at
        ' Deklar.i, call wyliczanka, then read x0 and y0 as indexes into Deklar.ng and Deklar.k as
        ' a 1-based position in Deklar.zzod. Deklar.ng is cut into two-character cells counted
        ' from zero, so x0 = 5 selects characters 11–12.
        Deklar.plan(Deklar.i) = Deklar.Projekt.planeta1
        wyliczanka()
        ' The s list gets the cell at x0, the m list the cell at y0, and the z list the single
        ' character at Deklar.k.
        lst128s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
        lst128m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
        lst128z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Deklar.i = 2
        Deklar.plan(Deklar.i) = Deklar.Projekt.planeta2
        wyliczanka()
        lst129s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
        lst129m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
        lst129z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Deklar.i = 3
        Deklar.plan(Deklar.i) = Deklar.Projekt.planeta3
        wyliczanka()
        lst130s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
        lst130m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
        lst130z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Deklar.i = 4
        Deklar.plan(Deklar.i) = Deklar.Projekt.planeta4
        wyliczanka()
        lst131s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
        lst131m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
        lst131z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Deklar.i = 5
        Deklar.plan(Deklar.i) = Deklar.Projekt.planeta5
        wyliczanka()
        lst132s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
        lst132m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
        lst132z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Deklar.i = 6
        Deklar.plan(Deklar.i) = Deklar.Projekt.planeta6
        wyliczanka()
        lst133s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
        lst133m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
        lst133z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Deklar.i = 7
        Deklar.plan(Deklar.i) = Deklar.Projekt.planeta7
        wyliczanka()
        lst134s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
        lst134m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
        lst134z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        ' Planets 8 to 12 are computed only when their box is on; otherwise their rows are blanked
        ' so values from a previously shown project do not remain.
        If lblPlaneta9.Checked = True Then
            Deklar.i = 8
            Deklar.plan(Deklar.i) = Deklar.Projekt.planeta8
            wyliczanka()
            lst135s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst135m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst135z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Else
            lst135s.Text = ""
            lst135m.Text = ""
            lst135z.Text = ""
        End If
        If lblPlaneta10.Checked = True Then
            Deklar.i = 9
            Deklar.plan(Deklar.i) = Deklar.Projekt.planeta9
            wyliczanka()
            lst136s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst136m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst136z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Else
            lst136s.Text = ""
            lst136m.Text = ""
            lst136z.Text = ""
        End If
        If lblPlaneta11.Checked = True Then
            Deklar.i = 10
            Deklar.plan(Deklar.i) = Deklar.Projekt.planeta10
            wyliczanka()
            lst137s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst137m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst137z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Else
            lst137s.Text = ""
            lst137m.Text = ""
            lst137z.Text = ""
        End If
        ' lblPlaneta6 controls planet 11 and the lst171 row, not planet 6.
        If lblPlaneta6.Checked = True Then
            Deklar.i = 11
            Deklar.plan(Deklar.i) = Deklar.Projekt.planeta11
            wyliczanka()
            lst171s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst171m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst171z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Else
            lst171s.Text = ""
            lst171m.Text = ""
            lst171z.Text = ""
        End If
        If lblPlaneta12.Checked = True Then
            Deklar.i = 12
            Deklar.plan(Deklar.i) = Deklar.Projekt.planeta12
            wyliczanka()
            lst172s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst172m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst172z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
        Else
            lst172s.Text = ""
            lst172m.Text = ""
            lst172z.Text = ""
        End If
        '==== WPISZ POŁOŻENIA DOMÓW
        Deklar.i = 13 '==== PIERWSZY DOM
        ' Houses use slots 13 to 18 of Deklar.plan. A field of exactly six spaces means no cusp,
        ' and then both this house and its opposite (house 7) are blanked without calling
        ' wyliczanka.
        Deklar.plan(Deklar.i) = Deklar.Projekt.dom1
        If Deklar.plan(Deklar.i) = "      " Then
            lst1s.Text = ""
            lst1m.Text = ""
            lst1z.Text = ""
            lst7s.Text = ""
            lst7m.Text = ""
            lst7z.Text = ""
        Else
            wyliczanka()
            lst1s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst1m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst1z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
            ' The opposite house shares the degrees and minutes and takes the sign six places
            ' away.
            lst7s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst7m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            ' True is -1 in VB, so k < 7 adds 6 and k > 6 subtracts 6. For example, k = 3 gives 9
            ' and k = 10 gives 4, which stays within 1 to 12 whenever k does.
            lst7z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k - 6 * (Deklar.k < 7) + 6 * (Deklar.k > 6), 1)
        End If
        Deklar.i = 14 '==== DRUGI DOM
        Deklar.plan(Deklar.i) = Deklar.Projekt.dom2
        If Deklar.plan(Deklar.i) = "      " Then
            lst2s.Text = ""
            lst2m.Text = ""
            lst2z.Text = ""
            lst8s.Text = ""
            lst8m.Text = ""
            lst8z.Text = ""
        Else
            wyliczanka()
            lst2s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst2m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst2z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
            lst8s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst8m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst8z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k - 6 * (Deklar.k < 7) + 6 * (Deklar.k > 6), 1)
        End If
        Deklar.i = 15 '==== TRZECI DOM
        Deklar.plan(Deklar.i) = Deklar.Projekt.dom3
        If Deklar.plan(Deklar.i) = "      " Then
            lst3s.Text = ""
            lst3m.Text = ""
            lst3z.Text = ""
            lst9s.Text = ""
            lst9m.Text = ""
            lst9z.Text = ""
        Else
            wyliczanka()
            lst3s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst3m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst3z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
            lst9s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst9m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst9z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k - 6 * (Deklar.k < 7) + 6 * (Deklar.k > 6), 1)
        End If
        Deklar.i = 16 '==== CZWARTY DOM
        Deklar.plan(Deklar.i) = Deklar.Projekt.dom4
        If Deklar.plan(Deklar.i) = "      " Then
            lst4s.Text = ""
            lst4m.Text = ""
            lst4z.Text = ""
            lst10s.Text = ""
            lst10m.Text = ""
            lst10z.Text = ""
        Else
            wyliczanka()
            lst4s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst4m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst4z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
            lst10s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst10m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst10z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k - 6 * (Deklar.k < 7) + 6 * (Deklar.k > 6), 1)
        End If
        Deklar.i = 17 '==== PIĄTY DOM
        Deklar.plan(Deklar.i) = Deklar.Projekt.dom5
        If Deklar.plan(Deklar.i) = "      " Then
            lst5s.Text = ""
            lst5m.Text = ""
            lst5z.Text = ""
            lst11s.Text = ""
            lst11m.Text = ""
            lst11z.Text = ""
        Else
            wyliczanka()
            lst5s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst5m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst5z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
            lst11s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst11m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst11z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k - 6 * (Deklar.k < 7) + 6 * (Deklar.k > 6), 1)
        End If
        Deklar.i = 18 '==== SZÓSTY DOM
        Deklar.plan(Deklar.i) = Deklar.Projekt.dom6
        If Deklar.plan(Deklar.i) = "      " Then
            lst6s.Text = ""
            lst6m.Text = ""
            lst6z.Text = ""
            lst12s.Text = ""
            lst12m.Text = ""
            lst12z.Text = ""
        Else
            wyliczanka()
            lst6s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst6m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst6z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k, 1)
            lst12s.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * x0 + 1, 2)
            lst12m.Text = Microsoft.VisualBasic.Mid(Deklar.ng, 2 * y0 + 1, 2)
            lst12z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, Deklar.k - 6 * (Deklar.k < 7) + 6 * (Deklar.k > 6), 1)
        End If
        cmdOK.Focus()
    End Sub
    ''' <summary>
    ''' Shows or hides the planet-8 row and its txt8 boxes. Unchecking also unchecks lblPlaneta10,
    ''' whose handler unchecks lblPlaneta11, and so on down the chain; checking blanks the row for
    ''' new input.
    ''' </summary>
    Private Sub lblPlaneta9_CheckedChanged(sender As Object, e As EventArgs) Handles lblPlaneta9.CheckedChanged
        lst135s.Visible = lblPlaneta9.Checked
        lst135m.Visible = lblPlaneta9.Checked
        lst135z.Visible = lblPlaneta9.Checked
        txt8s.Visible = lblPlaneta9.Checked
        txt8m.Visible = lblPlaneta9.Checked
        If lblPlaneta9.Checked = 0 Then
            lblPlaneta10.Checked = 0
        Else
            lst135s.Text = ""
            lst135m.Text = ""
            lst135z.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Checking this box first checks lblPlaneta9 and blanks its row, so planet 9 is never on
    ''' without planet 8. Unchecking it cascades to lblPlaneta11.
    ''' </summary>
    Private Sub lblPlaneta10_CheckedChanged(sender As Object, e As EventArgs) Handles lblPlaneta10.CheckedChanged
        lst136s.Visible = lblPlaneta10.Checked
        lst136m.Visible = lblPlaneta10.Checked
        lst136z.Visible = lblPlaneta10.Checked
        txt9s.Visible = lblPlaneta10.Checked
        txt9m.Visible = lblPlaneta10.Checked
        If lblPlaneta10.Checked = 0 Then
            lblPlaneta11.Checked = 0
        Else
            If lblPlaneta9.Checked = 0 Then
                ' This assignment fires lblPlaneta9_CheckedChanged, which makes the lst135 row and
                ' the txt8 boxes visible.
                lblPlaneta9.Checked = 1
                lst135s.Text = ""
                lst135m.Text = ""
                lst135z.Text = ""
            End If
            lst136s.Text = ""
            lst136m.Text = ""
            lst136z.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Follows the same chain rule one step further: checking requires lblPlaneta10, and unchecking
    ''' passes on to lblPlaneta6.
    ''' </summary>
    Private Sub lblPlaneta11_CheckedChanged(sender As Object, e As EventArgs) Handles lblPlaneta11.CheckedChanged
        lst137s.Visible = lblPlaneta11.Checked
        lst137m.Visible = lblPlaneta11.Checked
        lst137z.Visible = lblPlaneta11.Checked
        txt10s.Visible = lblPlaneta11.Checked
        txt10m.Visible = lblPlaneta11.Checked
        If lblPlaneta11.Checked = 0 Then
            lblPlaneta6.Checked = 0
        Else
            If lblPlaneta10.Checked = 0 Then
                lblPlaneta10.Checked = 1
                lst136s.Text = ""
                lst136m.Text = ""
                lst136z.Text = ""
            End If
            lst137s.Text = ""
            lst137m.Text = ""
            lst137z.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' lblPlaneta6 sits between lblPlaneta11 and lblPlaneta12 in the chain and drives the lst171
    ''' row and the txt11 boxes.
    ''' </summary>
    Private Sub lblPlaneta6_CheckedChanged(sender As Object, e As EventArgs) Handles lblPlaneta6.CheckedChanged
        lst171s.Visible = lblPlaneta6.Checked
        lst171m.Visible = lblPlaneta6.Checked
        lst171z.Visible = lblPlaneta6.Checked
        txt11s.Visible = lblPlaneta6.Checked
        txt11m.Visible = lblPlaneta6.Checked
        If lblPlaneta6.Checked = 0 Then
            lblPlaneta12.Checked = 0
        Else
            If lblPlaneta11.Checked = 0 Then
                lblPlaneta11.Checked = 1
                lst137s.Text = ""
                lst137m.Text = ""
                lst137z.Text = ""
            End If
            lst171s.Text = ""
            lst171m.Text = ""
            lst171z.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Being last in the chain, this box unchecks nothing; the lst172 row and the txt12 boxes
    ''' follow its state.
    ''' </summary>
    Private Sub lblPlaneta12_CheckedChanged(sender As Object, e As EventArgs) Handles lblPlaneta12.CheckedChanged
        lst172s.Visible = lblPlaneta12.Checked
        lst172m.Visible = lblPlaneta12.Checked
        lst172z.Visible = lblPlaneta12.Checked
        txt12s.Visible = lblPlaneta12.Checked
        txt12m.Visible = lblPlaneta12.Checked
        If lblPlaneta12.Checked = 1 Then
            lst172s.Text = ""
            lst172m.Text = ""
            lst172z.Text = ""
            If lblPlaneta6.Checked = 0 Then
                lblPlaneta6.Checked = 1
                lst171s.Text = ""
                lst171m.Text = ""
                lst171z.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Closes this form, hides frmAstrolog and releases the project file before returning to the
    ''' menu.
    ''' </summary>
    Private Sub cmdWyjscie_Click(sender As Object, e As EventArgs) Handles cmdWyjscie.Click
        Close()
        frmAstrolog.Hide()
        ' Resetting to 0 is required because cboProjekt_SelectedIndexChanged reopens the file only
        ' when it sees 0; a leftover number would refer to a closed handle.
        If Deklar.projektNum > 0 Then
            FileClose(Deklar.projektNum)
            Deklar.projektNum = 0
        End If
        '====== WCZYTYWANIE INNYCH BAZ
        Deklar.bazaWczyt(5) = 0
        wczytajMenu(1)
    End Sub
    ''' <summary>
    ''' Sets the fraDomy caption. The second branch blanks all twelve house rows, houses 1–6 and
    ''' their opposites 7–12.
    ''' </summary>
    Private Sub chkDomy_CheckedChanged(sender As Object, e As EventArgs) Handles chkDomy.CheckedChanged
        If chkDomy.Checked = 1 Then
            fraDomy.Text = "Projektowane położenia domów"
        Else
            fraDomy.Text = "Projekt horoskopu bez domów"
            lst1s.Text = ""
            lst1m.Text = ""
            lst1z.Text = ""
            lst2s.Text = ""
            lst2m.Text = ""
            lst2z.Text = ""
            lst3s.Text = ""
            lst3m.Text = ""
            lst3z.Text = ""
            lst4s.Text = ""
            lst4m.Text = ""
            lst4z.Text = ""
            lst5s.Text = ""
            lst5m.Text = ""
            lst5z.Text = ""
            lst6s.Text = ""
            lst6m.Text = ""
            lst6z.Text = ""
            lst7s.Text = ""
            lst7m.Text = ""
            lst7z.Text = ""
            lst8s.Text = ""
            lst8m.Text = ""
            lst8z.Text = ""
            lst9s.Text = ""
            lst9m.Text = ""
            lst9z.Text = ""
            lst10s.Text = ""
            lst10m.Text = ""
            lst10z.Text = ""
            lst11s.Text = ""
            lst11m.Text = ""
            lst11z.Text = ""
            lst12s.Text = ""
            lst12m.Text = ""
            lst12z.Text = ""
        End If
        ' zerujDomy runs after either branch, whatever the box state.
        zerujDomy()
    End Sub
    Private Sub lst1z_LostFocus(sender As Object, e As EventArgs) Handles lst1z.LostFocus
    End Sub
    ''' <summary>
    ''' Keeps house 7's sign opposite house 1's when the sign is picked by hand, and blank text
    ''' blanks house 7. A match at position i in Deklar.zzod stores 30*(i-1) in slot 1 of de; for
    ''' example, i = 4 gives 90. House 7 then gets position i+6 or i-6, so i = 2 gives 8 and i = 9
    ''' gives 3.
    ''' </summary>
    Private Sub lst1z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst1z.SelectedItemChanged
        If Microsoft.VisualBasic.Trim(lst1z.Text) = "" Then
            lst7z.Text = ""
            Exit Sub
        End If
        ' Text that matches no character leaves de(1) and lst7z unchanged. The loop does not stop
        ' at a match, so if Deklar.zzod repeats a character, the last match wins.
        For i As Byte = 1 To 12
            If lst1z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i, 1) Then
                de(1) = 30 * (i - 1)
                If i < 7 Then
                    lst7z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i + 6, 1)
                Else
                    lst7z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i - 6, 1)
                End If
            End If
        Next
    End Sub
    Private Sub lst2z_LostFocus(sender As Object, e As EventArgs) Handles lst2z.LostFocus
    End Sub
    ''' <summary>
    ''' Does the same as lst1z for house 2, mirroring into house 8 and writing slot 2 of de.
    ''' </summary>
    Private Sub lst2z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst2z.SelectedItemChanged
        If Microsoft.VisualBasic.Trim(lst2z.Text) = "" Then
            lst8z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst2z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i, 1) Then
                de(2) = 30 * (i - 1)
                If i < 7 Then
                    lst8z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i + 6, 1)
                Else
                    lst8z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i - 6, 1)
                End If
            End If
        Next
    End Sub
    Private Sub lst3z_LostFocus(sender As Object, e As EventArgs) Handles lst3z.LostFocus
    End Sub
    ''' <summary>
    ''' Does the same for house 3, mirroring into house 9 and writing slot 3 of de.
    ''' </summary>
    Private Sub lst3z_SelectedItemChanged(sender As Object, e As EventArgs) Handles lst3z.SelectedItemChanged
        If Microsoft.VisualBasic.Trim(lst3z.Text) = "" Then
            lst9z.Text = ""
            Exit Sub
        End If
        For i As Byte = 1 To 12
            If lst3z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i, 1) Then
                de(3) = 30 * (i - 1)
                If i < 7 Then
                    lst9z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i + 6, 1)
                Else
                    lst9z.Text = Microsoft.VisualBasic.Mid(Deklar.zzod, i - 6, 1)
                End If
            End If
        Next
    End Sub
    Private Sub lst4z_LostFocus(sender As Object, e As EventArgs) Handles lst4z.LostFocus
    End Sub
End Class
