' Sets up the date controls on the form for the chosen period type and fills the shared Deklar
' start fields (dp, mp, yp) and end fields (dk, mk, yk). SprawdzDaty reads the period option
' buttons, with Deklar.grafik choosing between the optDzienny/optMiesięczny/optRoczny set and the
' optDzień/optMiesiąc/optRok set. A zero in yform, mform or dform falls back to today's date.
' SprawdzOkres calls obliczPW, then checks one of optDzień, optMiesiąc or optRok and sets
' Deklar.cykl, and that checked option is one SprawdzDaty reads.
Partial Public Class frmPlanety
    Inherits System.Windows.Forms.Form

    '_______________________________________________________
    ' Sprawdza daty dla opcji grafik i tabele
    Sub SprawdzDaty()
        ' Nothing is changed while the form is hidden, and blokdat is raised here and lowered only
        ' after every control is updated.
        If Visible Then
            fraData.Visible = True
            blokdat = True
            kal = True
            If yform = 0 Then Deklar.y = Date.Now.Year Else Deklar.y = yform
            If mform = 0 Then Deklar.m = Date.Now.Month Else Deklar.m = mform
            ' VB And binds tighter than Or, so this reads (grafik And optDzienny) Or (Not grafik
            ' And optDzień); only the daily choice keeps a specific day, and every other period
            ' starts on day 1.
            If Deklar.grafik And optDzienny.Checked Or Not Deklar.grafik And optDzień.Checked Then
                If dform = 0 Then Deklar.d = Date.Now.Day Else Deklar.d = dform
            Else : Deklar.d = 1 : End If
            ' Monthly takes its end day from Deklar.wd after verdat runs, while yearly spans 1
            ' January to 31 December of year y.
            If Deklar.grafik And optMiesięczny.Checked Or Not Deklar.grafik And optMiesiąc.Checked Then
                verdat()
                Deklar.mk = Deklar.m
                Deklar.dk = Deklar.wd
                Deklar.yk = Deklar.y
            ElseIf Deklar.grafik And optDzienny.Checked Or Not Deklar.grafik And optDzień.Checked Then
                Deklar.dk = Deklar.d
                Deklar.mk = Deklar.m
                Deklar.yk = Deklar.y
            Else
                Deklar.m = 1 : Deklar.mk = 12 : Deklar.dk = 31 : Deklar.yk = Deklar.y
            End If
            ' The start date copies the resolved y, m, d after the branch above has possibly reset
            ' m to 1.
            Deklar.dp = Deklar.d
            Deklar.mp = Deklar.m
            Deklar.yp = Deklar.y
            ' The picker is shown in graph mode for any of the three periods, but in table mode
            ' only when optKalendarzowy is also checked.
            Data.Visible = Deklar.grafik And (optDzienny.Checked Or optMiesięczny.Checked Or optRoczny.Checked) Or
                Not Deklar.grafik And optKalendarzowy.Checked And (optDzień.Checked Or optMiesiąc.Checked Or optRok.Checked)
            fraData.Enabled = True
            DzienTygodnia.Visible = Data.Visible
            lblData.Visible = Data.Visible
            lblDzieńTygodnia.Visible = Data.Visible
            If Deklar.grafik And optDzienny.Checked Or Not Deklar.grafik And optKalendarzowy.Checked And
                optDzień.Checked Then
                Data.CustomFormat = "    dd.MM.yyyy"
                Data.Width = 146 * Deklar.skalaX
                lblData.Text = "wybrany dzień"
                ' dform must be a valid day of the given month, or the DateTime constructor
                ' throws, for example day 31 in April.
                Data.Value = New DateTime(Deklar.y, Deklar.m, Deklar.d)
                lblDzieńTygodnia.Top = 35 * Deklar.skalaY
                lblDzieńTygodnia.Height = 18 * Deklar.skalaY
                lblDzieńTygodnia.Text = "dzień tygodnia"
                DzienTygodnia.Value = Data.Value
                Deklar.dk = Deklar.d
                Deklar.mk = Deklar.m
                Deklar.yk = Deklar.y
            ElseIf Deklar.grafik And optMiesięczny.Checked Or Not Deklar.grafik And optKalendarzowy.Checked And
                optMiesiąc.Checked Then
                lblData.Text = "wybrany miesiąc"
                Data.Width = 186 * Deklar.skalaX
                Data.CustomFormat = "MMMM yyyy"
                Data.Value = New DateTime(Deklar.y, Deklar.m, Deklar.d)
                ' verdat runs again because Data.Value was just reset, and dk again takes
                ' Deklar.wd.
                verdat()
                Deklar.dk = Deklar.wd
                Deklar.mk = Deklar.m
                Deklar.yk = Deklar.y
                lblDzieńTygodnia.Top = 25 * Deklar.skalaY
                lblDzieńTygodnia.Height = 40 * Deklar.skalaY
                lblDzieńTygodnia.Text = "początkowy dzień tygodnia"
                DzienTygodnia.Value = Data.Value
            ElseIf Deklar.grafik And optRoczny.Checked Or Not Deklar.grafik And optKalendarzowy.Checked And
                optRok.Checked Then
                lblData.Text = "wybrany rok"
                Data.Width = 146 * Deklar.skalaX
                Data.CustomFormat = "        yyyy"
                Data.Value = New DateTime(Deklar.y, Deklar.m, Deklar.d)
                lblDzieńTygodnia.Top = 25 * Deklar.skalaY
                lblDzieńTygodnia.Height = 40 * Deklar.skalaY
                lblDzieńTygodnia.Text = "początkowy dzień tygodnia"
                DzienTygodnia.Value = Data.Value
                Deklar.dk = 31
                Deklar.mk = 12
                Deklar.yk = Deklar.y
            ElseIf Not Deklar.grafik And optDzień.Checked Then
                optDowolny.Text = "Roczny"
            ElseIf Not Deklar.grafik And optMiesiąc.Checked Then
                optDowolny.Text = "10 - letni"
            ElseIf Not Deklar.grafik And optRok.Checked Then
                optDowolny.Text = "100 - letni"
            ElseIf Deklar.grafik And Deklar.lw = "f" Then
                Deklar.yp = 2025 : Deklar.y = 2025
                lblData.Visible = True
                lblData.Text = "rok początkowy"
                Data.Visible = True
                Data.Value = New DateTime(Deklar.yp, 1, 1)
                If opt12letni.Checked Then
                    Deklar.yk = 2036
                ElseIf opt25letni.Checked Then
                    Deklar.yk = 2049
                ElseIf opt100letni.Checked Then
                    Deklar.yk = 2124
                End If
                lblDzieńTygodnia.Visible = True
                lblDzieńTygodnia.Text = "początkowy dzień tygodnia"
                DzienTygodnia.Visible = True
                DzienTygodnia.Value = Data.Value
            End If
            blokdat = False
        End If
    End Sub

    Sub SprawdzOkres()
        obliczPW()
        ' optDzień stays enabled only if it is already checked, so this line can disable it but
        ' never enable it.
        optDzień.Enabled = optDzień.Checked And Not optWierszowa.Checked And (Deklar.lw = "t" Or Deklar.lw = "f")
        optRok.Enabled = Not optMinutowa.Checked And Not Deklar.pewu(2) Or Deklar.lw = "o" Or
            Deklar.lw = "j" And Deklar.horoskop <> "tranzOkresDyr"
        optMiesiąc.Enabled = Deklar.lw <> "o" And Deklar.lw <> "j" Or Deklar.horoskop = "tranzOkresDyr"
        ' Year mode wins when tw is 4 and the year option is allowed, or for lw "o", or for lw "j"
        ' outside tranzOkresDyr, and it sets cykl to 4.
        If Deklar.tw = 4 And optRok.Enabled Or Deklar.lw = "o" Or Deklar.lw = "j" And Deklar.horoskop <> "tranzOkresDyr" Then
            optRok.Checked = True
            optRok.Enabled = True
            Deklar.cykl = 4
        ElseIf chkPlaneta1.Checked And Not optWierszowa.Checked Then
            optDzień.Checked = True
            optDzień.Enabled = True
            optMiesiąc.Enabled = True
            ' In VB, True equals -1, and optDzień was just checked, so cykl becomes 5 - (-1) = 6
            ' when kw > 1 and 5 otherwise.
            Deklar.cykl = 5 - (Deklar.kw > 1 And optDzień.Checked)
        Else
            If optWierszowa.Checked Then optDzień.Enabled = False
            optMiesiąc.Checked = True
            optMiesiąc.Enabled = True
            Deklar.cykl = 5
        End If
    End Sub

End Class
