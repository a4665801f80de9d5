Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------
    Private deltar As Integer = 0
    Private deltar0 As Integer = 0
    Private Sub frmAstrolog_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then
            menuAstrolog1.Visible = False
            menuAstrolog2.Visible = False
            menuForm.Visible = False
            menuHarmon.Visible = False
            ' Hiding partway through a fade restores full opacity and stops the fade, so the next
            ' Show is not faint.
            If Opacity < 1 Then
                Opacity = 1
                Timer1.Enabled = False
            End If
            If frmWinieta.Visible Then frmWinieta.Hide()
            ' Under Mono a handler's Hide and Show of this window raise no Deactivate and no
            ' Activated, as Windows does: Deactivate stops the menu's orbit animation, Activated
            ' (below) sizes this window for what it shows.
            frmAstrolog_Deactivate(sender, e)
        Else
            ' Under Mono a child window shown while this window was hidden waits for it to show
            ' again (IsVisiblePending), but Mono then shows only the children that have no window
            ' yet, and after Activated: those shown before (frmDane from the menu the second
            ' time) are lost. All are shown here, before Activated, as Windows shows them, and
            ' each raises its Activated, as a child shown on Windows does (Mono raises it only for
            ' a new window: frmDane kept the layout of the kind before, without the harmonic panel).
            Dim okna As Reflection.FieldInfo = GetType(Form).GetField("window_manager", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim aktywuj As Reflection.MethodInfo = GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            For Each okno As Form In MdiChildren
                Dim wm As Object = okna?.GetValue(okno)
                Dim czeka As Reflection.PropertyInfo = wm?.GetType().GetProperty("IsVisiblePending", Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If czeka IsNot Nothing AndAlso CBool(czeka.GetValue(wm)) Then czeka.SetValue(wm, False) : okno.Show() : aktywuj.Invoke(okno, {EventArgs.Empty})
            Next
            frmAstrolog_Activated(sender, e)
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If wyrazOpa = "meta" Then
            menuAstrolog1.Enabled = False
            menuAstrolog2.Enabled = False
            Opacity -= 0.004
            ' Fading from 1 below 0.01 at 0.004 per tick takes about 248 ticks. Exit Sub stops any
            ' further use of the closed form.
            If Opacity < 0.01 Then
                Close()
                Proced.koniec()
                Exit Sub
            End If
        ElseIf wyrazOpa = "start" Then
            Opacity += 0.004
            ' Form.Opacity is clamped at 1, so this equality is reached once the 0.004 steps
            ' overshoot.
            If Opacity = 1 Then
                Timer1.Stop()
                ' Roboczy.porownaj runs only on the first completed fade-in. Later fade-ins start
                ' the chosen chart's calculation instead.
                If sprawdz = False Then
                    Roboczy.porownaj()
                    sprawdz = True
                Else
                    If okresowe = "t" Then
                        If kw = 2 Then
                            frmAspektyK.TranAspekty()
                        ElseIf kw <> 2 Then
                            frmAspektyW.TranAspekty()
                        End If
                        ' Each calculation branch returns here, so menus are not re-enabled below
                        ' and the people grid is left as it is.
                        Exit Sub
                    ElseIf horoskop = "gwiazdyPrecesja" Then
                        Exit Sub
                    ElseIf Strings.Left(horoskop, 9) = "krysztaly" Then
                        frmLeonowe.obliczAspekty()
                        Exit Sub
                    ElseIf horoskop = "wieleplanet" Then
                        frmSzukacz.szukajWieluplanet()
                        Exit Sub
                    ElseIf horoskop = "fazy" Or horoskop = "zacma" Then
                        Exit Sub
                    ElseIf horoskop = "figuryTranzyt" Or horoskop = "figuryEfem" Then
                        frmFigury.obliczFigury()
                        Exit Sub
                    ElseIf Strings.Left(horoskop, 9) = "kalendarz" Then
                        frmKalendarz.ObliczKalendarz()
                        Exit Sub
                    ElseIf horoskop = "pusty" Then
                        frmLeonowe.obliczJałowy()
                        Exit Sub
                    ElseIf horoskop = "nakshatry" Then
                        frmLeonowe.obliczNakshatry()
                        Exit Sub
                    End If
                End If
                menuAstrolog1.Enabled = True
                menuAstrolog2.Enabled = True
                If horoskop = "menu" And animek Then
                    Timer2.Start()
                    Exit Sub
                End If
                If lw = "x" Then frmOsoby.dgvOsoby.Enabled = True
            End If
        ElseIf wyrazOpa = "startResize" Then
            Opacity += 0.04
            If Opacity = 1 Then
                Timer1.Stop()
                Exit Sub
            End If
        ElseIf wyrazOpa <> "" Then
            Opacity -= 0.04
            If Opacity < 0.01 Then
                Timer1.Stop()
                ' wyraz1 holds "close" only while this hide runs, and is cleared right after.
                wyraz1 = "close"
                ' If the form is already hidden, only the opacity is reset for the next show.
                If Visible = False Then
                    Opacity = 1
                Else
                    Hide()
                End If
                wyraz1 = Nothing
                Proced.wczytajMenu(1)
            End If
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
    '------------------------------------------------------------------------------------------------------
    Private Sub mnuBazy_Click(sender As Object, e As EventArgs) Handles mnuBazy.Click
        ctr = 0
        Cursor = Cursors.WaitCursor
        frmMenuHide()
        Hide()
        lw = "x" : horoskop = "bazy"
        frmBazy.Show()
        tytuł = "S P I S Y   T E M A T Y C Z N E"
        Text = "ASTROLOG 5.0 DEMO      " & tytuł
        ' Hide above also hid the menus, so the form is shown again under the new title.
        MyBase.Show()
        Cursor = Cursors.Default
    End Sub
    Private Sub mnuBackup_Click(sender As Object, e As EventArgs) Handles mnuBackup.Click
        frmMenuHide()
        Hide()
        frmBackup.Show()
        tytuł = "A R C H I W I Z A C J A   D A N Y C H   H O R O S K O P O W Y C H"
        Text = "ASTROLOG 5.0 DEMO      " & tytuł
        MyBase.Show()
    End Sub
    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        frmOProgramie.Show()
    End Sub
    '------------------------------------------------------------------------------------------------------
End Class
