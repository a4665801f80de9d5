' Lets the user change the step of the stepping charts: on showing it copies a usable krok into
' nudKrok, and OK turns the chosen option into the unit code jedn and label jed, stores all three
' in the set that horoskop selects, relabels mnuKrok and leaves through cmdExit_Click.
Partial Public Class frmRamka
    Inherits System.Windows.Forms.Form

    ' Step of the stepping charts (mnuZmiana "Zmień krok"): unit and size. mnuZmiana checks the
    ' option of the current unit jedn after Show; OK writes krok, jedn and jed back into the set
    ' of the chart type, the set that mnuKrok_VisibleChanged reads again.

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmRamka_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        ' Centres the form in the main window's client area, so a client width of 1000 and a form
        ' width of 400 give Left = 300.
        Left = (frmAstrolog.ClientSize.Width - Width) / 2 : Top = (frmAstrolog.ClientSize.Height - Height) / 2
    End Sub

    Private Sub frmRamka_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' A zero step, or one beyond 99 either way, is not loaded, so nudKrok keeps its previous
        ' value.
        If Visible And krok <> 0 And Math.Abs(krok) <= 99 Then nudKrok.Value = krok
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If nudKrok.Value = 0 Then Beep() : Exit Sub
        krok = CShort(nudKrok.Value)
        ' a is the last digit of the step's size, so 23 takes "lata" and 25 takes "lat".
        Dim a As String = Strings.Right(Str(Math.Abs(krok)), 1)
        If optRok.Checked Then
            jedn = "r"
            If Math.Abs(krok) = 1 Then : jed = "rok"
            ElseIf a = "2" Or a = "3" Or a = "4" Then : jed = "lata"
            Else : jed = "lat" : End If
        ElseIf optMiesiac.Checked Then : jedn = "m" : jed = "mies."
        ElseIf optDzien.Checked Then
            jedn = "d"
            If Math.Abs(krok) = 1 Then jed = "dzień" Else jed = "dni"
        ElseIf optGodzina.Checked Then : jedn = "g" : jed = "godz."
        ElseIf optMinuta.Checked Then : jedn = "f" : jed = "min."
        End If
        ' Any chart type not listed below keeps only the shared krok, jedn and jed.
        If horoskop = "dyrekPry" Or horoskop = "dyrekMid" Or horoskop = "harmondyrpry" Then
            krokdyr = krok : jedndyr = jedn : jeddyr = jed
        ElseIf horoskop = "dyrekSol" Or horoskop = "harmondyrsol" Then
            kroksol = krok : jednsol = jedn : jedsol = jed
        ElseIf Microsoft.VisualBasic.Left(horoskop, 5) = "progr" Or horoskop = "partnerProg" Then
            krokpro = krok : jednpro = jedn : jedpro = jed
        ElseIf horoskop = "sfera" Or horoskop = "horefemer" Or horoskop = "aspefedyn" Or horoskop = "efemedyn" Or
               horoskop = "astrokar" Or horoskop = "przestrzen" Then
            kroksfe = krok : jednsfe = jedn : jedsfe = jed
        ElseIf horoskop = "tranzyty" Or horoskop = "harmontra" Then
            kroktra = krok : jedntra = jedn : jedtra = jed
        End If
        frmAstrolog.mnuKrok.Text = "Krok: " & krok.ToString & " " & jed
        cmdExit_Click(sender, e)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        If odkryj = "zmiana" Then odkryj = odkryjold
        ' The form is hidden rather than closed, so the same instance comes back and
        ' VisibleChanged reloads nudKrok.
        Me.Hide()
        menuTak()
    End Sub

End Class
