' Lets the user pick up to six charts and tables from five fixed lists (A to E), or from all of
' them together, along with the transiting planets and one chosen planet. It then turns that
' choice into the globals that a set run reads. The option buttons rebuild lstHoroskopy through
' wypelnijListe, writing each line as its set letter, two spaces and the entry text. cmdOK_Click
' parses those lines back against the same zestawy table, so the table and the line format must
' stay in step. The limit of six is enforced as items are checked, not on OK.
Partial Public Class frmZestaw
    Inherits System.Windows.Forms.Form

    Private skalaFormy As Boolean

    ' The entries of the sets A to E in the numbering of Proced.wybierzHoroskop (zest).
    Private ReadOnly zestawy()() As String = {
        New String() {"tranzyty 12-letnie planet wolnych", "tranzyty roczne planet szybkich", "tranzyty planety wybranej",
                      "progresje sekundarne 12-letnie", "progresje tercjarne roczne", "progresje tercjarne 12-letnie",
                      "dyrekcje prymarne 12-letnie", "dyrekcje łuku solarnego 12-letnie", "tranzyty do dyrekcji miesięczne",
                      "tranzyty do dyrekcji roczne", "tranzyty do horoskopu porównawczego", "tranzyty do horoskopu porównawczego (2)",
                      "relacja"},
        New String() {"tabela tranzytów rocznych planet wolnych", "tabela tranzytów miesięcznych planet szybkich",
                      "tabela graficzna tranzytów rocznych", "tabela progresji sekundarnych", "tabela progresji tercjarnych",
                      "tabela graficzna progresji sekundarnych 3-letnich", "tabela dyrekcji prymarnych", "tabela dyrekcji łuku solarnego",
                      "tabela graficzna dyrekcji prymarnych 3-letnich", "tabela graficzna dyrekcji solarnych 3-letnich",
                      "tabela tranzytów do dyrekcji miesięcznych", "tabela tranzytów do dyrekcji rocznych"},
        New String() {"radix", "horoskop efemerydalny", "solariusz", "lunariusz", "planetariusz", "progresje prymarne (Gouchon)",
                      "progresje sekundarne", "progresje tercjarne", "dyrekcje prymarne", "dyrekcje łuku solarnego", "persona",
                      "węzły księżycowe", "profekcja", "mundoskop"},
        New String() {"radix", "tranzyty", "solariusz", "lunariusz", "planetariusz", "progresje prymarne (Gouchon)",
                      "progresje sekundarne", "progresje tercjarne", "dyrekcje prymarne", "dyrekcje łuku solarnego", "planetoidy",
                      "planetoidy tranzytowe", "antiscia", "profekcja solarna", "mundoskop tranzytowy"},
        New String() {"radix osoby 1", "radix osoby 2", "partnerski 1 - 2", "partnerski 2 - 1", "kontaktowy po krótszym łuku",
                      "kontaktowy od osoby starszej", "kontaktowy od osoby młodszej", "kontaktowy tranzytowy po krótszym łuku",
                      "kontaktowy tranzytowy od osoby starszej", "kontaktowy tranzytowy od osoby młodszej"}}
    ''' <summary>
    ''' Index p is planet p + 1 in pewuG and zestpla; items 6 to 11 (Jowisz to Eris) start checked
    ''' in lstPlanety.
    ''' </summary>
    Private ReadOnly planety() As String = {"Słońce", "Księżyc", "Merkury", "Wenus", "Mars", "Ceres", "Jowisz", "Saturn", "Uran",
                                            "Neptun", "Pluton", "Eris"}

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmZestaw_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "Zestaw"
        skalaFormy = lupka
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            Me.BackColor = wybraneTlo
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        lblZestaw.Text = "ZESTAW 6 HOROSKOPÓW I TABEL"
        lblPlanety.Text = "planety tranzytujące"
        lblPlaneta.Text = "planeta wybrana"
        lblInfo.Text = "wybierz do 6 pozycji"
        lstPlanety.Items.Clear() : cboPlaneta.Items.Clear()
        For p As Short = 0 To 11
            lstPlanety.Items.Add(planety(p), p >= 6)
            cboPlaneta.Items.Add(planety(p))
        Next
        cboPlaneta.SelectedIndex = 0
        ' Set A is listed until an option button changes it.
        wypelnijListe(0)
        wyrazOpa = "start"
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
    End Sub

    ''' <summary>
    ''' Lists the entries of the set zestawNr (0 to 4 for A to E); the mixed set (5) lists all of
    ''' them, each after the letter of its set.
    ''' </summary>
    Private Sub wypelnijListe(ByVal zestawNr As Short)
        lstHoroskopy.Items.Clear()
        For z As Short = 0 To 4
            If zestawNr = 5 Or zestawNr = z Then
                For Each pozycja As String In zestawy(z)
                    ' Chr(65 + z) gives A for set 0 through E for set 4; the letter and two spaces
                    ' make the entry text start at character 4, which cmdOK_Click relies on.
                    lstHoroskopy.Items.Add(Chr(65 + z) & "  " & pozycja)
                Next
            End If
        Next
    End Sub

    Private Sub optZestaw_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optA.CheckedChanged, optB.CheckedChanged, optC.CheckedChanged, optD.CheckedChanged, optE.CheckedChanged, optMieszany.CheckedChanged
        ' CheckedChanged is raised by the button turned off as well as by the one turned on, and
        ' only the checked one rebuilds the list. Its place in the array gives the set: optA is 0
        ' through optE 4, and optMieszany is 5. A rebuild drops any checks already made.
        If CType(sender, RadioButton).Checked Then wypelnijListe(Array.IndexOf({optA, optB, optC, optD, optE, optMieszany}, sender))
    End Sub

    Private Sub lstHoroskopy_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles lstHoroskopy.ItemCheck
        ' zest and wyrazZest hold 6 entries.
        If e.NewValue = CheckState.Checked And lstHoroskopy.CheckedItems.Count >= 6 Then e.NewValue = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Sets what wybierzHoroskop and steruj read: zestaw (1 to 5 for the sets A to E, 6 for the
    ''' mixed set), zest() (the entry numbers), wyrazZest() (the entries with their set letters),
    ''' zestile, pewuG() and the chosen planet; then the person data are entered in frmDane and the
    ''' date in frmMiastaDMR, whose OK starts steruj.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim i As Short = 0
        Dim litera As String
        ' With nothing checked the form stays open and no global changes.
        If lstHoroskopy.CheckedItems.Count = 0 Then Exit Sub
        If optMieszany.Checked Then
            zestaw = 6
        Else
            ' The position of the checked button gives the set: optC is index 2, so zestaw becomes
            ' 3.
            zestaw = Array.IndexOf({optA, optB, optC, optD, optE}, {optA, optB, optC, optD, optE}.First(Function(o) o.Checked)) + 1
        End If
        zest2 = False
        For Each pozycja As String In lstHoroskopy.CheckedItems
            litera = Strings.Left(pozycja, 1)
            ' The letter picks the set (A is 0), and Mid from character 4 drops the letter and
            ' spaces, so each entry is looked up in its own set. "A  relacja" gives zest 12, and
            ' "radix" in C and in D is told apart by its letter.
            zest(i) = Array.IndexOf(zestawy(Asc(litera) - 65), Mid(pozycja, 4))
            wyrazZest(i) = pozycja
            ' Sets E and the charts to a second person in A need the data of two persons.
            If litera = "E" Or litera = "A" And zest(i) >= 10 Then zest2 = True
            i += 1
        Next
        ' i ends as the number of checked entries, 1 to 6.
        zestile = i
        zest3 = zest2
        For p As Short = 1 To 12
            pewuG(p) = lstPlanety.GetItemChecked(p - 1)
        Next
        zestpla = cboPlaneta.SelectedIndex + 1 : zestpla1 = zestpla : zestpla2 = zestpla
        ' The six pictures are cleared because frmZestawienie fills only the boxes whose bitmap is
        ' set, so no picture from an earlier set remains.
        lupKopia = 0
        bitmapa1 = Nothing : bitmapa2 = Nothing : bitmapa3 = Nothing
        bitmapa4 = Nothing : bitmapa5 = Nothing : bitmapa6 = Nothing
        horoskop = "zestaw"
        Me.Close()
        frmAstrolog.Hide()
        frmDane.Show()
        wpiszPodtytuł()
        frmAstrolog.Show()
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        ' Cancel returns to the menu without changing the set globals.
        Me.Close()
        frmMenuShow()
    End Sub

End Class
