' Makes a copy of the current chart window and handles two menu commands that start a new chart on
' the main form. The copy handler first snapshots this form as a bitmap. It then chooses which
' window class to open from the shared horoskop, lw, okresowe and grafik state, restoring the
' shared date fields from saved values before each copy is built. Finally it files the copy's
' title or file name, its type and its bitmap into shared arrays indexed by the copy counter, and
' shows either the thumbnail form or the copy table. The other two handlers set the chart kind and
' flags, hide this form and the menus, open a data form, write the subtitle and show this form
' again.
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

#Region "ZDARZENIA MENU OGÓLNE"

    ''' <summary>
    ''' Each branch sets kopiuj = True and restores the shared date fields before it constructs the
    ''' window and calls Show, so whatever the new window reads while it is built or loaded sees
    ''' those values. The tests run top to bottom and the first match wins, so a chart kind that
    ''' also fits a later test never reaches it.
    ''' </summary>
    Private Sub mnuKopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKopia.Click
        ' Stays True on every branch that opens a typed window; only the final frmMala fallback
        ' clears it. It later decides whether the copy's title comes from the PDF path or from a
        ' timestamp name.
        Dim orientPoz As Boolean = True 'orientacja pozioma
        ' Thirty-two thumbnail boxes per orientation, listed in order, so copy number kopiaAkt
        ' lands in element kopiaAkt - 1: copy 1 goes to pic0 and copy 32 to pic31.
        Dim poziom() As PictureBox = {frmMiniPoziom.pic0, frmMiniPoziom.pic1, frmMiniPoziom.pic2, frmMiniPoziom.pic3, frmMiniPoziom.pic4, frmMiniPoziom.pic5, frmMiniPoziom.pic6, frmMiniPoziom.pic7,
        frmMiniPoziom.pic8, frmMiniPoziom.pic9, frmMiniPoziom.pic10, frmMiniPoziom.pic11, frmMiniPoziom.pic12, frmMiniPoziom.pic13, frmMiniPoziom.pic14, frmMiniPoziom.pic15,
        frmMiniPoziom.pic16, frmMiniPoziom.pic17, frmMiniPoziom.pic18, frmMiniPoziom.pic19, frmMiniPoziom.pic20, frmMiniPoziom.pic21, frmMiniPoziom.pic22, frmMiniPoziom.pic23,
        frmMiniPoziom.pic24, frmMiniPoziom.pic25, frmMiniPoziom.pic26, frmMiniPoziom.pic27, frmMiniPoziom.pic28, frmMiniPoziom.pic29, frmMiniPoziom.pic30, frmMiniPoziom.pic31}
        Dim pion() As PictureBox = {frmMiniPion.pic0, frmMiniPion.pic1, frmMiniPion.pic2, frmMiniPion.pic3, frmMiniPion.pic4, frmMiniPion.pic5, frmMiniPion.pic6, frmMiniPion.pic7,
        frmMiniPion.pic8, frmMiniPion.pic9, frmMiniPion.pic10, frmMiniPion.pic11, frmMiniPion.pic12, frmMiniPion.pic13, frmMiniPion.pic14, frmMiniPion.pic15,
        frmMiniPion.pic16, frmMiniPion.pic17, frmMiniPion.pic18, frmMiniPion.pic19, frmMiniPion.pic20, frmMiniPion.pic21, frmMiniPion.pic22, frmMiniPion.pic23,
        frmMiniPion.pic24, frmMiniPion.pic25, frmMiniPion.pic26, frmMiniPion.pic27, frmMiniPion.pic28, frmMiniPion.pic29, frmMiniPion.pic30, frmMiniPion.pic31}
        ' The snapshot is taken before any copy window opens, so it shows this form rather than
        ' the new window; bmp stays Nothing only on the limit path, which exits early.
        Dim bmp As Bitmap = Nothing
        ' kopia counts copies made so far and is raised only while it is below 256. At kopia = 255
        ' one more copy is made (kopia becomes 256); the next click takes the Else path.
        If kopia < 256 Then
            ' The wait cursor is put back at the end of this block, whichever branch ran.
            Me.Cursor = Cursors.WaitCursor
            kopia = kopia + 1
            bmp = GetDecoratedFormImage()
            ' Held True while the copy window is created and cleared only after the copy arrays
            ' and thumbnail are filled.
            blokResize = True
            ' Needs odkryj to equal horoskop as well; when it does not, a "fazy" chart falls
            ' through to the later tests and can end in the frmMala fallback.
            If horoskop = "fazy" And odkryj = horoskop Then
                kopiuj = True
                y = yp
                Dim fo As New frmFazy With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                ' A copy's Load leaves MdiParent unset (only the default instance becomes an MDI
                ' child), so every copy is a free-standing window.
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "zacma" And odkryj = horoskop Then
                kopiuj = True
                y = yp
                Dim fo As New frmZacmienia With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf Microsoft.VisualBasic.Left(horoskop, 9) = "kalendarz" Then
                y = yp
                m = mp
                d = 1
                kopiuj = True
                Dim fo As New frmKalendarz With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "planetyTab" Then
                kopiuj = True
                y = yp
                m = mp
                Dim fo As New frmEfemerydy With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "godzinaplanetarna" Then
                kopiuj = True
                y = yp
                m = mp
                Dim fo As New frmGodzPlanet With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf Microsoft.VisualBasic.Left(horoskop, 4) = "Leon" Or horoskop = "pusty" And bw = "jałowy" Or horoskop = "nakshatry" And cw = "2" Then
                kopiuj = True
                ' Unlike the other branches, this one restores month and year from mpo and ypo,
                ' not from mp and yp.
                m = mpo
                y = ypo
                If horoskop = "nakshatry" Then jd = jdpam
                Dim fo As New frmLeonowe With {
                .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "figuryTranzyt" Or horoskop = "figuryEfem" Then
                d = dp
                m = mp
                y = yp
                kopiuj = True
                Dim fo As New frmFigury With {
                .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
                ' Only this branch changes this form's menus, hiding mnuInfo and mnuCzas once the
                ' figures copy is shown.
                mnuInfo.Visible = False
                mnuCzas.Visible = False
            ElseIf okresowe = "t" And Not grafik Then
                d = dp
                m = mp
                ' With rw = "1", month and day come from mmA and ddA; otherwise from mp and dp.
                ' The year comes from yp either way.
                If rw = "1" Then
                    y = yp
                    m = mmA
                    d = ddA
                Else
                    y = yp
                    m = mp
                    d = dp
                End If
                ' g, f, sc and wiersznum are reset before the aspect window is built.
                g = 0 : f = 0 : sc = "0"
                kopiuj = True
                wiersznum = 0
                ' forma = "AspektyG" is checked before kw, so a graphic form opens frmAspektyG
                ' even when kw = 2.
                If forma = "AspektyG" Then
                    Dim fo As New frmAspektyG With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                    }
                    fo.Show() : fo.MdiParent = Nothing
                ElseIf kw = 2 Then
                    Dim fo As New frmAspektyK With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                    }
                    fo.Show() : fo.MdiParent = Nothing
                Else
                    Dim fo As New frmAspektyW With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                    }
                    fo.Show() : fo.MdiParent = Nothing
                End If
            ElseIf horoskop = "gwiazdySfer" Then
                kopiuj = True
                y = yp
                m = mp
                d = dp
                ' This branch sets g to 12, where the periodic branch sets it to 0.
                g = 12 : f = 0 : sc = "0"
                Dim fo As New frmGwiazdy With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf lw = "g" And horoskop = "gwiazdy133" Then
                kopiuj = True
                Dim fo As New frmGwiazdy133 With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf lw = "q" And horoskop = "arabskieTab" Then
                kopiuj = True
                Dim fo As New frmArabskie With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "firdaria" Then
                kopiuj = True
                Dim fo As New frmFirdaria With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "gwiazdyPrecesja" Then
                kopiuj = True
                ' jd is restored from jdpam before frmAspektyW is built, which sets this case
                ' apart from the periodic aspect path.
                jd = jdpam
                Dim fo As New frmAspektyW With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf Microsoft.VisualBasic.Left(horoskop, 9) = "krysztaly" And Len(horoskop) > 9 And horoskop = odkryj Or horoskop = "nakshatry" And cw = "1" Then
                kopiuj = True
                y = yp
                m = 1
                If horoskop = "nakshatry" Then jd = jdpam
                Dim fo As New frmLeonowe With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "sfera" And grafik = True Then
                kopiuj = True
                Dim fo As New frmSfera With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "sfera" And grafik = False Then
                kopiuj = True
                Dim fo As New frmSferyczne With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf lw = "x" Then
                kopiuj = True
                Dim fo As New frmOsoby With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "   " & Me.Text
                }
                fo.Show() : fo.dgvOsoby.Enabled = True : fo.MdiParent = Nothing
            ElseIf horoskop = "progrPryZod" Or horoskop = "progrPryRze" Or horoskop = "progrPryFie" Then
                kopiuj = True
                ' Built with separate statements rather than an initializer, and shown before a
                ' calculation is chosen: aw "4" runs prymarne, "5" zodiakalne and "6" fieldPlane.
                ' Any other aw leaves the window as it loaded.
                Dim fo As New frmProgresje
                fo.ControlBox = True
                fo.MaximizeBox = False
                fo.Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico")
                fo.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
                fo.Text = kopia.ToString + "   " + Me.Text
                fo.Show() : fo.MdiParent = Nothing
                If aw = "4" Then
                    fo.prymarne()
                ElseIf aw = "5" Then
                    fo.zodiakalne()
                ElseIf aw = "6" Then
                    fo.fieldPlane()
                End If
            ElseIf horoskop = "wieleplanet" Then
                kopiuj = True
                Dim fo As New frmSzukacz With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "    " & Me.Text
                }
                ' The search grid is brought to the front before Show, so it is on top when the
                ' window first appears.
                fo.dgvSzukPlanet.BringToFront()
                fo.Show() : fo.MdiParent = Nothing

            ElseIf horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne" Or horoskop = "retroPlanet" Then
                kopiuj = True
                Dim fo As New frmAspektyG With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "    " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "tattwydzienne" Then
                kopiuj = True
                Dim fo As New frmTattwy With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "    " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "dyrekMid" Or horoskop = "progrMid" Or horoskop = "tranzMid" Then
                kopiuj = True
                Dim fo As New frmMidpunkty With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "    " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            ElseIf horoskop = "biorezonans" Then
                kopiuj = True
                Dim fo As New frmBiorezonans With {
                    .ControlBox = True, .MaximizeBox = False, .Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico"),
                    .FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D, .Text = kopia.ToString & "    " & Me.Text
                }
                fo.Show() : fo.MdiParent = Nothing
            Else
                ' Fallback for anything unmatched: frmMala keeps its own icon, border and box
                ' settings, and its MdiParent is not cleared here.
                kopiuj = True
                Dim fo As New frmMala
                fo.Text = kopia.ToString & "   " & Me.Text
                fo.Show()
                orientPoz = False
                ' In a single-line If every colon-joined statement belongs to the If, so the
                ' position reset and the maximizing all happen only when lupka is True.
                If lupka Then fo.Left = 0 : fo.Top = 0 : fo.WindowState = FormWindowState.Maximized
            End If
            Me.Cursor = Cursors.Default
        Else
            ' Disabling the menu item stops further clicks; Exit Sub leaves the copy arrays and
            ' thumbnails untouched.
            mnuKopia.Enabled = False
            MsgBox("Można wykonać maksymalnie 255 kopii ekranu", MsgBoxStyle.Exclamation, "Kopia ekranu")
            Exit Sub
        End If
        ' kopiaAkt follows kopia on every path that makes a copy.
        kopiaAkt = kopia
        ' Cleared first so that, if the marker below is not found, sciezkaHor receives Nothing
        ' rather than a name left from an earlier copy.
        wyraz1 = Nothing
        If orientPoz = False Then
            sciezkaPDF()
            ' Looks for the 16-character folder marker and keeps everything after it. For a
            ' 40-character path with the marker starting at i = 5, the marker fills positions 5 to
            ' 20 and Right takes 40 - 5 - 15 = 20 characters, exactly positions 21 to 40.
            For i As Short = 1 To Len(sciezynka)
                If Mid(sciezynka, i, 16) = "\Kopie ekranowe\" Then
                    wyraz1 = Microsoft.VisualBasic.Right(sciezynka, Len(sciezynka) - i - 15)
                    Exit For
                End If
            Next
            sciezkaHor(kopiaAkt - 1) = wyraz1  'pasek tytułowy do kopii bezpośrednich diagramów poza PDF
        Else
            ' The name is the two-digit year, then the two characters of ng at position 2n + 1 for
            ' month, day, hour, minute and second, with "_" after the day and formDruk at the end.
            ' For month 3, for example, Mid(ng, 7, 2) is used.
            wyraz1 = Microsoft.VisualBasic.Right(Date.Now.Year, 2) & Mid(ng, 2 * Date.Now.Month + 1, 2) & Mid(ng, 2 * Date.Now.Day + 1, 2) & "_" & Mid(ng, 2 * Date.Now.Hour + 1, 2) & Mid(ng, 2 * Date.Now.Minute + 1, 2) & Mid(ng, 2 * Date.Now.Second + 1, 2) & " " & formDruk
            sciezkaHor(kopiaAkt - 1) = wyraz1 & "png"
            sciezynka = wyraz1 & ".png"
        End If
        ' kopiaHor and kopiaTyp are indexed by the 1-based copy number, while sciezkaHor and
        ' bitmapka use kopiaAkt - 1; any code reading them must keep that offset.
        kopiaHor(kopiaAkt) = sciezynka
        kopiaTyp(kopiaAkt) = formTyp
        blokResize = False
        bitmapka(kopiaAkt - 1) = bmp
        ' Only copies 1 to 32 get a thumbnail box. From copy 33 on the bitmap is still stored in
        ' bitmapka, but the message appears on every copy.
        If kopiaAkt < 33 Then
            ' The shared orient field chooses the thumbnail form here, not the local orientPoz.
            If orient Then
                poziom(kopiaAkt - 1).BackgroundImage = bmp
            Else
                pion(kopiaAkt - 1).BackgroundImage = bmp
            End If
        Else
            MsgBox("Można wykonać maksymalnie 32 miniatury kopii ekranu", MsgBoxStyle.Exclamation, "Kopia ekranu")
        End If
        ' Above 1 the copy table is shown and its list reloaded; exactly 1 shows the thumbnail
        ' form that matches orient; 0 or less shows neither.
        If iDruk(36) > 1 Then
            frmTabelaKopii.Show()
            frmTabelaKopii.wczytajListe()
        ElseIf iDruk(36) = 1 Then
            If orient Then frmMiniPoziom.Show() Else frmMiniPion.Show()
        End If
    End Sub

    ''' <summary>
    ''' Me.Hide and MyBase.Show act on this same form, so it is hidden while the menus are hidden,
    ''' the data form opens and the subtitle is written, and it is shown again afterwards.
    ''' </summary>
    Private Sub mnuPoczęciowy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPoczęciowy.Click
        horoskop = "poczęcie"
        ' lw "#": solar (frmInfo) searches the Moon's passages and the head prints the conception.
        lw = "#"
        ctr = 1
        blokspis = False
        Me.Hide()
        frmMenuHide()
        frmDane.Show()
        Proced.wpiszPodtytuł()
        MyBase.Show()
    End Sub

    ''' <summary>
    ''' Unlike the conception chart, this sets blokspis to True and opens frmHorarna instead of the
    ''' general data form.
    ''' </summary>
    Private Sub mnuHorarny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHorarny.Click
        horoskop = "horarna"
        blokspis = True
        ctr = 1
        ' Not from a pick in the data form's current list (spb, which Zapisz miasto reads).
        spb = 0
        Me.Hide()
        frmMenuHide()
        frmHorarna.Show()
        Proced.wpiszPodtytuł()
        MyBase.Show()
    End Sub
#End Region

End Class
