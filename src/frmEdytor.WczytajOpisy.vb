' Loads a stored text description into the editor form when it opens, choosing the file from the
' chart type in horoskop, the person or pair in osobaA1, osobaB1 or osoba1, and the odkryj, lw and
' aw values. The Load handler first applies the shared colours and hides the find and rename
' controls. It then walks one ElseIf chain in which the first matching branch sets nazwapliku,
' sets the two option buttons and reads the whole file into RichTextBox1, so branch order decides
' priority when several conditions hold. Afterwards it hides the correction and description menus,
' sets frmAstrolog's opacity and the window state from lupka, and calls menuNie last.
Partial Public Class frmEdytor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything this handler tests comes from outside it, so horoskop, osobaA1, osobaB1, osoba1,
    ''' odkryj, lw, aw and lupka must already hold their values before the form loads.
    ''' </summary>
    Private Sub frmEdytor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Z modułem Radix
        formEdyt = True
        ' horoskopOld records the chart type as it was when the editor opened; the branches below
        ' only read horoskop and never assign it.
        horoskopOld = horoskop


        ' The form, the text box and both option buttons share kolorekTla as background and
        ' atrament as text colour.
        BackColor = kolorekTla
        RichTextBox1.BackColor = kolorekTla
        RichTextBox1.ForeColor = atrament
        optKobieta.Visible = True
        optMezczyzna.Visible = True
        ' kolorTla is copied from frm1's current background; it is a separate value from
        ' kolorekTla, which is the colour this form actually paints with.
        kolorTla = frm1.BackColor
        optKobieta.BackColor = kolorekTla
        optMezczyzna.BackColor = kolorekTla
        optKobieta.ForeColor = atrament
        optMezczyzna.ForeColor = atrament

        ' Saving starts in the koment folder under the program directory, while every description
        ' below is read from the Opisy folder, so the save dialog does not open where the loaded
        ' file lives.
        SaveFileDialog1.InitialDirectory = Application.StartupPath & "\koment"
        optKobieta.Visible = True
        optMezczyzna.Visible = True
        ' The find and rename controls all start hidden, so the editor opens showing only the text
        ' and the two options.
        lblFind.Visible = False
        txtFind.Visible = False
        chkFind.Visible = False
        cmdFind.Visible = False
        cmdFindAll.Visible = False
        txtRename.Visible = False
        lblRename.Visible = False
        cmdRename.Visible = False
        cmdRenameAll.Visible = False
        mnuFileSaveAs.Enabled = True
        ' CurrentFileName is emptied while the path actually read is kept in nazwapliku, so a
        ' freshly loaded description has no current save name.
        CurrentFileName = ""
        ' korekta and linia1 are cleared on every load so nothing carries over from an earlier
        ' opening of the editor; each branch clears linia1 again before reading.
        korekta = 0
        linia1 = ""
        ' The radix branches test osobaA1 and require odkryj to differ from "sabiany". The Sabian
        ' branches further down require it to equal "sabiany" and test osoba1 instead. Only the
        ' first true condition in the whole chain runs. If none is true, no file is opened and
        ' RichTextBox1 is not filled.
        If horoskop = "radix" And osobaA1 = "Jan Kowalski" And odkryj <> "sabiany" Then
            nazwapliku = Application.StartupPath & "\Opisy\Radix Kowalski Jan.txt"
            ' For one person, the option matching that person is checked and the other is disabled
            ' so it cannot be switched. Every one-person branch below repeats this pattern.
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            ' ogólnie
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            ' Do...Loop Until tests EOF only after the first LineInput, so at least one line is
            ' always read. An empty file therefore makes LineInput raise an end-of-file error,
            ' while a missing file already fails in FileOpen above. Each line gets vbCrLf
            ' appended, so lines A and B give "A" & vbCrLf & "B" & vbCrLf, ending in a line break
            ' even if the file did not.
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)   ' Wczytuje cały plik linia po linii

            ' The text is assigned in one step after reading ends, so the box changes only once
            ' the whole file has been read.
            RichTextBox1.Text = linia1

            FileClose(edytnum)
            '------------------------------------------------------------------------------------
        ElseIf horoskop = "radix" And osobaA1 = "Zofia Malinowska" And odkryj <> "sabiany" Then
            nazwapliku = Application.StartupPath & "\Opisy\Radix Malinowska Zofia.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)

            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf horoskop = "radix" And osobaA1 = "Artur Nowak" And odkryj <> "sabiany" Then

            nazwapliku = Application.StartupPath & "\Opisy\Radix Nowak Artur.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)

            RichTextBox1.Text = linia1
            FileClose(edytnum)
            '---------------------------------------------------------------------------------------
        ElseIf horoskop = "radix" And osoba1 = "Jan Kowalski" And odkryj = "sabiany" Then
            nazwapliku = Application.StartupPath & "\Opisy\Sabiańskie Kowalski Jan.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""

            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            ' The Sabian text replaces the box contents in the same way as the radix text, so only
            ' one description is ever shown at a time.
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf horoskop = "radix" And osoba1 = "Zofia Malinowska" And odkryj = "sabiany" Then
            nazwapliku = Application.StartupPath & "\Opisy\Sabiańskie Malinowska Zofia.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf horoskop = "radix" And osoba1 = "Artur Nowak" And odkryj = "sabiany" Then
            nazwapliku = Application.StartupPath & "\Opisy\Sabiańskie Nowak.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
            '-------------------------------------------------------------------------------------------
            ' Moduł solariusz

        ElseIf (horoskop = "solariusz" Or horoskop = "doradixu" And odkryj = "solariusz") And osobaA1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\Opisy\Solariusz Kowalski Jan.txt"
            ' The solar return, transit and progression branches check the option of the sample
            ' person's sex, as the radix branches do, and disable the other.
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            ' Solariusze do radixu
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)

            RichTextBox1.Text = linia1
            FileClose(edytnum)
            '------------------------------------------------------------------------------------
        ElseIf (horoskop = "solariusz" Or horoskop = "doradixu" And odkryj = "solariusz") And osobaA1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\Opisy\Solariusz Malinowska Zofia.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False ' Z odkrywania solariusza
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            ' Solariusze do radixu
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf (horoskop = "solariusz" Or horoskop = "doradixu" And odkryj = "solariusz") And osobaA1 = "Artur Nowak" Then
            nazwapliku = Application.StartupPath & "\Opisy\Solariusz Nowak Artur.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False ' Z odkrywania solariusza
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do ' Solariusze do radixu
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
            ' Moduł partnerski ---------------------------------------------------------------------------------
        ElseIf horoskop = "partner" And (osobaA1 = "Jan Kowalski" And osobaB1 = "Zofia Malinowska" Or osobaA1 = "Zofia Malinowska" And osobaB1 = "Jan Kowalski") Then
            nazwapliku = Application.StartupPath & "\Opisy\Partnerski Kowalski-Malinowska.txt"
            ' A chart of two people has no single sex to show, so both options are cleared and
            ' disabled.
            optKobieta.Checked = False
            optMezczyzna.Checked = False
            optKobieta.Enabled = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
            '-----------------------------------------------------------------------------
        ElseIf horoskop = "partner" And (osobaA1 = "Artur Nowak" And osobaB1 = "Zofia Malinowska" Or osobaA1 = "Zofia Malinowska" And osobaB1 = "Artur Nowak") Then
            nazwapliku = Application.StartupPath & "\Opisy\Partnerski Malinowska-Nowak.txt"
            optKobieta.Checked = False
            optMezczyzna.Checked = False
            optKobieta.Enabled = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf horoskop = "partner" And (osobaA1 = "Artur Nowak" And osobaB1 = "Jan Kowalski" Or osobaA1 = "Jan Kowalski" And osobaB1 = "Artur Nowak") Then
            nazwapliku = Application.StartupPath & "\Opisy\Partnerski Kowalski-Nowak.txt"
            optKobieta.Checked = False
            optMezczyzna.Checked = False
            optKobieta.Enabled = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
            '-----------------------------------------------------------------------------

            ' moduł Kontaktowy
        ElseIf Strings.Left(horoskop, 7) = "kontakt" And (osobaA1 = "Jan Kowalski" And osobaB1 = "Zofia Malinowska" Or osobaA1 = "Zofia Malinowska" And osobaB1 = "Jan Kowalski") Then

            ' The variant picks the file: kontaktKrot, kontaktStar and kontaktMlod each map to
            ' their own K, S or M file. Any other value starting with kontakt matches none of the
            ' three Ifs and leaves nazwapliku holding the path it had before this branch.
            If horoskop = "kontaktKrot" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyK Kowalski-Malinowska.txt" Else If horoskop = "kontaktStar" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyS Kowalski-Malinowska.txt" Else If horoskop = "kontaktMlod" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyM Kowalski-Malinowska.txt"

            optKobieta.Checked = False
            optMezczyzna.Checked = False
            optKobieta.Enabled = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf Strings.Left(horoskop, 7) = "kontakt" And (osobaA1 = "Artur Nowak" And osobaB1 = "Zofia Malinowska" Or osobaA1 = "Zofia Malinowska" And osobaB1 = "Artur Nowak") Then

            ' This pair uses the same three-way choice as above, each variant reading its own K, S
            ' or M file.
            If horoskop = "kontaktKrot" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyK Malinowska-Nowak.txt" Else If horoskop = "kontaktStar" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyS Malinowska-Nowak.txt" Else If horoskop = "kontaktMlod" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyM Malinowska-Nowak.txt"

            optKobieta.Checked = False
            optMezczyzna.Checked = False
            optKobieta.Enabled = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf Strings.Left(horoskop, 7) = "kontakt" And (osobaA1 = "Jan Kowalski" And osobaB1 = "Artur Nowak" Or osobaA1 = "Artur Nowak" And osobaB1 = "Jan Kowalski") Then

            If horoskop = "kontaktKrot" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyK Kowalski-Nowak.txt" Else If horoskop = "kontaktStar" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyS Kowalski-Nowak.txt" Else If horoskop = "kontaktMlod" Then nazwapliku = Application.StartupPath & "\Opisy\KontaktowyM Kowalski-Nowak.txt"

            optKobieta.Checked = False
            optMezczyzna.Checked = False
            optKobieta.Enabled = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
            '---------------------------------------------------------------------------------------------------------
            ' Tranzyty
        ElseIf horoskop = "tranzyty" And osobaA1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\Opisy\Tranzyty Kowalski Jan.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1

            FileClose(edytnum)
        ElseIf horoskop = "tranzyty" And osobaA1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\Opisy\Tranzyty Malinowska Zofia.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)

            RichTextBox1.Text = linia1
            FileClose(edytnum)
            '------------------------------------------------------------------------------------
        ElseIf horoskop = "tranzyty" And osobaA1 = "Artur Nowak" Then
            nazwapliku = Application.StartupPath & "\Opisy\Tranzyty Nowak Artur.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)

            RichTextBox1.Text = linia1
            FileClose(edytnum)

            '---------------------------------------------------------------------------------------------------------
            ' Tranzyty okresowe
        ElseIf horoskop = "tranzOkres" And osobaA1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\Opisy\Tranzyty okresowe Kowalski.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)

            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf horoskop = "tranzOkres" And osobaA1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\Opisy\Tranzyty okresowe Malinowska Zofia.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)

            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf horoskop = "tranzOkres" And osobaA1 = "Artur Nowak" Then
            nazwapliku = Application.StartupPath & "\Opisy\Tranzyty okresowe Nowak Artur.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
            '----------------------------------------------------------------------------------------------------------------
            ' Progresje oraz solar. i rady. z radix.
        ElseIf lw = "o" And aw = "2" And horoskop = "doradixu" And osobaA1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\Opisy\Progresje sekundarne Kowalski Jan.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf lw = "o" And aw = "2" And horoskop = "doradixu" And osobaA1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\Opisy\Progresje sekundarne Malinowska Zofia.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf lw = "o" And aw = "2" And horoskop = "doradixu" And osobaA1 = "Artur Nowak" Then
            nazwapliku = Application.StartupPath & "\Opisy\Progresje sekundarne Nowak Artur.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)

            '----------------------------------------------------------------------------------------
            ' Progresje okresowe
        ElseIf horoskop = "progrOkresSek" And osobaA1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\Opisy\Progresje okresowe Kowalski Jan.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf horoskop = "progrOkresSek" And osobaA1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\Opisy\Progresje okresowe Malinowska Zofia.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        ElseIf horoskop = "progrOkresSek" And osobaA1 = "Artur Nowak" Then
            nazwapliku = Application.StartupPath & "\Opisy\Progresje okresowe Nowak Artur.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False
            edytnum = FreeFile()
            FileOpen(edytnum, nazwapliku, OpenMode.Input)
            linia1 = ""
            Do
                linia1 = linia1 & LineInput(edytnum) & vbCrLf
            Loop Until EOF(edytnum)
            RichTextBox1.Text = linia1
            FileClose(edytnum)
        End If

        ' Every correction menu is hidden whichever branch ran, including when none did, so none
        ' of them is available right after opening.
        mnuKorRadix.Visible = False
        mnuKorPartner.Visible = False
        mnuKorKontakt.Visible = False
        mnuKorTranzyty.Visible = False
        mnuKorSabian.Visible = False
        mnuKorProgresje.Visible = False
        mnuKorSolar.Visible = False

        ' The description menu is hidden as well, whatever file was loaded.
        mnuOpisy.Visible = False

        ' frmAstrolog is made partly transparent at 0.85 opacity in both cases below.
        frmAstrolog.Opacity = 0.85
        ' When lupka is True, the main form is hidden and the editor maximized. Otherwise the main
        ' form stays visible and the editor opens at normal size.
        If lupka Then
            frmAstrolog.Hide()
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If

        ' menuNie runs last, after the menus above are hidden and the window state is set, so
        ' anything it changes takes precedence over those settings.
        Call menuNie()


    End Sub

End Class
