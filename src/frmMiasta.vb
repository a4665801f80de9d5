Partial Public Class frmMiasta
    Inherits System.Windows.Forms.Form

    ' Place of contact and relation charts, of the clock charts and of the krysztaly view
    ' (frmDane.dwa, mnuZmianaMiasta, mnuHoroskop). frmMiastaMR and frmRelokacja read their town
    ' through the same Shared routines.
    Private skalaFormy As Boolean

    ''' <summary>
    ''' Fills the combo once with the Polish towns. Proced.WczytSpisMiast picks the combo of the
    ''' form named by ojciec ("miasta", "miastaMR" or "relokacja").
    ''' </summary>
    Friend Shared Sub wczytajSpis(ByVal cbo As ComboBox, ByVal ojc As String)
        If cbo.Items.Count = 0 Then
            cbo.FindForm.Cursor = Cursors.WaitCursor
            ojciec = ojc : spis2 = "miasta"
            WczytSpisMiast()
            cbo.FindForm.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Reads the chosen town, "name  dd°mm' E dd°mm' N  [n]" or its bare name, into the place of
    ''' the chart (mt, ptw, l1m..b2m, lm, bm, tetka). A name that is not in the base gets the
    ''' message of frmMiastaDMR.cmdOK_Click and returns False.
    ''' </summary>
    Friend Shared Function wybierzMiasto(ByVal cbo As ComboBox, ByVal ojc As String) As Boolean
        Dim n As Integer
        Dim tekst As String = Trim(cbo.Text)
        ' Loading the list puts its first town into the box, so the typed text is kept first.
        wczytajSpis(cbo, ojc)
        For Each pozycja As String In cbo.Items
            Dim k As Integer = Val(Mid(pozycja, InStrRev(pozycja, "[") + 1))
            If Trim(pozycja) = tekst Or Trim(miasto(k)) = tekst Then n = k : cbo.Text = pozycja : Exit For
        Next
        If n = 0 Then
            cbo.Text = tekst
            MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            cbo.Focus()
            Return False
        End If
        CurrentRecord = n
        mt = Trim(miasto(n)) : ptw = "Polska" : mpol = "p" : dg = "E" : sg = "N"
        l1m = miastosd(n) : l2m = miastomd(n) : b1m = miastoss(n) : b2m = miastoms(n)
        tetka = Trim(miastotb(n)) : tetetka = Nothing
        wspolrzgeogr()
        osoba3 = mt
        Return True
    End Function

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmMiasta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        ' The dark grey theme shows no picture, as in frmMiastaDMR.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.MidnightBlue
        forma = "Miasta" : skalaFormy = lupka
        ' As in frmMiastaDMR_Activated: without lupka the main window takes its base size 1010 x 710.
        If lupka = False Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        Left = 0 : Top = 0 : Width = frmAstrolog.Width - 20 : Height = frmAstrolog.Height - 43
        cboMiasta.BackColor = wybraneMiasta
        ' "startResize" fades the main window in without starting a chart's calculation, which
        ' "start" would do when the fade ends.
        wyrazOpa = "startResize" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
    End Sub

    Private Sub cboMiasta_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboMiasta.DropDown
        wczytajSpis(cboMiasta, "miasta")
    End Sub

    ''' <summary>
    ''' Takes the new common place and draws the chart: contact, relation, clock or krysztaly.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If Not wybierzMiasto(cboMiasta, "miasta") Then Exit Sub
        ' The relation chart: the moment midway between the two births (relacja) at this place, as
        ' Zestaw 6 computes it.
        If horoskop = "relacja" Then relacja() : datybiez() : osoba2 = databiez : czasgw() : domy("") : pozycje("")
        Me.Close()
        frmAstrolog.Hide()
        wloz = True
        ' The result is shown once the main window is back (frmMiastaMR.cmdOK_Click).
        frmAstrolog.Show()
        frm1.Show()
        wpiszTytuł()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.Close()
        frmAstrolog.Hide()
        ' Contact and relation charts return to the data form that opened this one.
        If lw = "k" Or lw = "n" Then
            frmAstrolog.Show()
            frmDane.Show()
            wpiszPodtytuł()
        Else
            wczytajMenu(1)
        End If
    End Sub

End Class
