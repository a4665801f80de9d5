' Builds the settings screen's look from shared Deklar state each time the form is activated, and
' draws preview pictures of a chart and its aspects for the current background choice. On
' activation the form moves to the top-left corner, sets the main window title, records the
' current form and chart mode, sizes itself from frmAstrolog and stores scale factors. It then
' colours three text boxes and a panel according to Deklar.kolform. When zmianaKoloru is True it
' also calls wybierzHoroskop and then wybierzAspekty, which read Deklar.tlo, kolZyw, ter, kolAsp
' and asma to load matching PNG files from the ekran folder beside the executable.
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gate for the preview refresh at the end of Activated; while it is False, activation leaves
    ''' picWybór, picAspekty and lblWybór as they were.
    ''' </summary>
    Dim zmianaKoloru As Boolean

    ''' <summary>
    ''' Holds the chart preview chosen by wybierzHoroskop; lblWybór beside it gets matching colours
    ''' in the same routine.
    ''' </summary>
    Friend WithEvents picWybór As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These three boxes get their back and fore colours from the Deklar colour fields on every
    ''' activation.
    ''' </summary>
    Public WithEvents txtPamiec As System.Windows.Forms.TextBox
    Public WithEvents txtDane As System.Windows.Forms.TextBox
    Public WithEvents txtMiasta As System.Windows.Forms.TextBox

    ' wybór aspektów ekranu /wzór1/

    Private Sub wybierzAspekty()
        ' Deklar.tlo selects one of seven backgrounds, 0 to 6; any other value matches no branch
        ' and leaves picAspekty showing its previous image. Each file is loaded as a new Bitmap
        ' from StartupPath plus ekran, so a missing file makes the Bitmap constructor throw
        ' ArgumentException.
        If Deklar.tlo = 0 Then
            ' Background 0 has only two variants, picked by asma alone; kolAsp is not consulted
            ' here.
            If Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/monoaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/monoasp.png")
            End If
        ElseIf Deklar.tlo = 1 Then
            ' For backgrounds 1 to 4 and 6 the kolAsp and asma pair picks one of four files: both
            ' True, only kolAsp, only asma, or neither. For example tlo 2 with kolAsp True and
            ' asma False loads blueaspp.png.
            If Deklar.kolAsp = True And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/whiteasppm.png")
            ElseIf Deklar.kolAsp = True And Deklar.asma = False Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/whiteaspp.png")
            ElseIf Deklar.kolAsp = False And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/whiteaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/whiteasp.png")
            End If
        ElseIf Deklar.tlo = 2 Then
            If Deklar.kolAsp = True And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/blueasppm.png")
            ElseIf Deklar.kolAsp = True And Deklar.asma = False Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/blueaspp.png")
            ElseIf Deklar.kolAsp = False And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/blueaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/blueasp.png")
            End If
        ElseIf Deklar.tlo = 3 Then
            If Deklar.kolAsp = True And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/navyasppm.png")
            ElseIf Deklar.kolAsp = True And Deklar.asma = False Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/navyaspp.png")
            ElseIf Deklar.kolAsp = False And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/navyaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/navyasp.png")
            End If
        ElseIf Deklar.tlo = 4 Then
            If Deklar.kolAsp = True And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/silverasppm.png")
            ElseIf Deklar.kolAsp = True And Deklar.asma = False Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/silveraspp.png")
            ElseIf Deklar.kolAsp = False And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/silveraspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/silverasp.png")
            End If
        ElseIf Deklar.tlo = 5 Then
            ' Background 5 is the only one where the aspect image also depends on kolZyw and ter:
            ' if either is True the gray file set is used, otherwise the dimgray set, each again
            ' split four ways by kolAsp and asma.
            If Deklar.kolZyw = True Or Deklar.ter = True Then
                If Deklar.kolAsp = True And Deklar.asma = True Then
                    picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/grayasppm.png")
                ElseIf Deklar.kolAsp = True And Deklar.asma = False Then
                    picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/grayaspp.png")
                ElseIf Deklar.kolAsp = False And Deklar.asma = True Then
                    picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/grayaspm.png")
                Else
                    picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/grayasp.png")
                End If
            Else
                If Deklar.kolAsp = True And Deklar.asma = True Then
                    picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/dimgrayasppm.png")
                ElseIf Deklar.kolAsp = True And Deklar.asma = False Then
                    picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/dimgrayaspp.png")
                ElseIf Deklar.kolAsp = False And Deklar.asma = True Then
                    picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/dimgrayaspm.png")
                Else
                    picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/dimgrayasp.png")
                End If
            End If

        ElseIf Deklar.tlo = 6 Then
            If Deklar.kolAsp = True And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/blackasppm.png")
            ElseIf Deklar.kolAsp = True And Deklar.asma = False Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/blackaspp.png")
            ElseIf Deklar.kolAsp = False And Deklar.asma = True Then
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/blackaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath + "/ekran/blackasp.png")
            End If
        End If
    End Sub

    ' wybór horoskopu ekranu /wzór1/

    Private Sub wybierzHoroskop()
        ' kolZyw chooses between two complete chart image sets; within each, tlo picks the
        ' background and ter picks the variant whose file name ends in ter. Label colours are
        ' identical in both sets except for backgrounds 2 and 5.
        If Deklar.kolZyw = True Then
            ' Each branch sets lblWybór colours to go with its preview; a tlo outside 0 to 6
            ' changes neither image nor colours, but the label text at the end is still updated.
            If Deklar.tlo = 0 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/monoter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/mono.png")
                End If
                lblWybór.BackColor = Color.White
                lblWybór.ForeColor = Color.Black
            ElseIf Deklar.tlo = 1 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/whiteter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/white.png")
                End If
                lblWybór.BackColor = Color.White
                lblWybór.ForeColor = Color.Navy
            ElseIf Deklar.tlo = 2 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/blueter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/blue.png")
                End If
                lblWybór.BackColor = Color.LightSteelBlue
                lblWybór.ForeColor = Color.Navy
            ElseIf Deklar.tlo = 3 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/navyter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/navy.png")
                End If
                lblWybór.BackColor = Color.Navy
                lblWybór.ForeColor = Color.Cyan
            ElseIf Deklar.tlo = 4 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/silverter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/silver.png")
                End If
                lblWybór.BackColor = Color.Silver
                lblWybór.ForeColor = Color.Navy
            ElseIf Deklar.tlo = 5 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/grayter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/gray.png")
                End If
                lblWybór.BackColor = Color.DimGray
                lblWybór.ForeColor = Color.Cyan
            ElseIf Deklar.tlo = 6 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/blackter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/black.png")
                End If
                lblWybór.BackColor = Color.Black
                lblWybór.ForeColor = Color.Cyan
            End If
        Else
            ' Same layout as the kolZyw branch, but backgrounds 1 to 6 load a differently named
            ' file set; background 0 loads the same two files in both sets.
            If Deklar.tlo = 0 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/monoter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/mono.png")
                End If
                lblWybór.BackColor = Color.White
                lblWybór.ForeColor = Color.Black
            ElseIf Deklar.tlo = 1 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/bielter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/biel.png")
                End If
                lblWybór.BackColor = Color.White
                lblWybór.ForeColor = Color.Navy
            ElseIf Deklar.tlo = 2 Then
                ' Unlike the kolZyw branch, the label back colour here depends on ter:
                ' LightSteelBlue with ter, otherwise RGB 192, 192, 255.
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/blekitter.png")
                    lblWybór.BackColor = Color.LightSteelBlue
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/blekit.png")
                    lblWybór.BackColor = Color.FromArgb(192, 192, 255)
                End If
                lblWybór.ForeColor = Color.Navy
            ElseIf Deklar.tlo = 3 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/granatter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/granat.png")
                End If
                lblWybór.BackColor = Color.Navy
                lblWybór.ForeColor = Color.Cyan
            ElseIf Deklar.tlo = 4 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/popielter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/popiel.png")
                End If
                lblWybór.BackColor = Color.Silver
                lblWybór.ForeColor = Color.Navy
            ElseIf Deklar.tlo = 5 Then
                ' As with background 2, ter switches the label back colour: DimGray with ter,
                ' otherwise the darker RGB 64, 64, 64.
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/szaryter.png")
                    lblWybór.BackColor = Color.DimGray
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/szary.png")
                    lblWybór.BackColor = Color.FromArgb(64, 64, 64)
                End If
                lblWybór.ForeColor = Color.Cyan
            ElseIf Deklar.tlo = 6 Then
                If Deklar.ter = True Then
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/czernter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath + "/ekran/czern.png")
                End If
                lblWybór.BackColor = Color.Black
                lblWybór.ForeColor = Color.Cyan
            End If
        End If
        'wyrażenie liczbowe na etykiecie ustawiania horoskopu i aspektów
        lblWybór.Text = (Deklar.tlo + 1).ToString
    End Sub

    ' obsługa zdarzenia activated /Ustawienia/

    Private Sub frmUstawienia_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Position is reset on every activation, so any move made while the form was inactive is
        ' undone when it regains focus.
        Left = 0 : Top = 0

        ' Deklar.wyraz is read once per activation to choose between the two title endings and is
        ' then cleared, so the next activation shows the second title unless wyraz is set to
        ' "nasze" again beforehand.
        If Deklar.wyraz = "nasze" Then
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " + "U S T A W I E N I A" + "   S T A N D A R D O W E"
        Else
            frmAstrolog.Text = "ASTROLOG 5.0 DEMO      " + "U S T A W I E N I A" + "   U Ż Y T K O W N I K A"
        End If
        Deklar.wyraz = vbNullString

        ' Records in shared state that the settings form and the ustaw chart mode are now the
        ' current ones.
        Deklar.forma = "Ustawienia"
        Deklar.horoskop = "ustaw"

        ' When lupka is False the main window is forced back to 1210 by 710; when True its current
        ' size is kept, and the settings form follows whatever size frmAstrolog has.
        If Deklar.lupka = False Then
            frmAstrolog.Width = 1210
            frmAstrolog.Height = 710
        End If
        ' The form stays 20 pixels narrower and 43 pixels shorter than frmAstrolog, which at the
        ' default 1210 by 710 gives exactly 1190 by 667, the base size used for scaling below.
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 43

        ' Scale factors are ratios to that base, so at the default size both are 1. With
        ' frmAstrolog at 1530 by 1043 the form becomes 1510 by 1000, giving skalaX about 1.269 and
        ' skalaY about 1.499.
        Deklar.skalaX = Width / 1190
        Deklar.skalaY = Height / 667
        ' skalaF keeps the smaller ratio so content scaled by one factor fits in both directions;
        ' in the example above it is about 1.269.
        If Deklar.skalaX > Deklar.skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX

        'wybór kolorów okna formy
        If Deklar.kolform = 1 Then
            ' kolform 1 and 2 give a transparent background, 3 and 4 a dark gray one; 1 and 3
            ' share pastel box colours with black memory text, 2 and 4 share gray ones with white
            ' text. Any other kolform value keeps the colours already stored in Deklar.
            Deklar.wybraneTlo = Color.Transparent
            Deklar.wybranaPamiec = Color.FromArgb(255, 192, 192)
            Deklar.wybraneDane = Color.FromArgb(192, 192, 255)
            Deklar.wybraneMiasta = Color.FromArgb(192, 255, 192)
            Deklar.wybranaPamiec_tekst = Color.Black
        ElseIf Deklar.kolform = 2 Then
            Deklar.wybraneTlo = Color.Transparent
            Deklar.wybranaPamiec = Color.DimGray
            Deklar.wybraneDane = Color.FromArgb(224, 224, 224)
            Deklar.wybraneMiasta = Color.Silver
            Deklar.wybranaPamiec_tekst = Color.White
        ElseIf Deklar.kolform = 3 Then
            Deklar.wybraneTlo = Color.FromArgb(64, 64, 64)
            Deklar.wybranaPamiec = Color.FromArgb(255, 192, 192)
            Deklar.wybraneDane = Color.FromArgb(192, 192, 255)
            Deklar.wybraneMiasta = Color.FromArgb(192, 255, 192)
            Deklar.wybranaPamiec_tekst = Color.Black
        ElseIf Deklar.kolform = 4 Then
            Deklar.wybraneTlo = Color.FromArgb(64, 64, 64)
            Deklar.wybranaPamiec = Color.DimGray
            Deklar.wybraneDane = Color.FromArgb(224, 224, 224)
            Deklar.wybraneMiasta = Color.Silver
            Deklar.wybranaPamiec_tekst = Color.White
        End If
        txtPamiec.BackColor = Deklar.wybranaPamiec
        txtDane.BackColor = Deklar.wybraneDane
        txtMiasta.BackColor = Deklar.wybraneMiasta
        txtPamiec.ForeColor = Deklar.wybranaPamiec_tekst
        ' Only the memory box text colour is set above; txtDane and txtMiasta take their text
        ' colours from Deklar fields this handler does not change.
        txtDane.ForeColor = Deklar.wybraneDane_tekst
        txtMiasta.ForeColor = Deklar.wybraneMiasta_tekst

        ' lblWzór shows kolform as a number, for example "3" for the dark background with pastel
        ' boxes.
        lblWzór.Text = Deklar.kolform.ToString
        panKolorystyka.BackColor = Deklar.wybraneTlo

        ' A transparent choice shows the niebo5 resource picture behind the panel; otherwise the
        ' picture is removed and the panel gets solid RGB 64, 64, 64, the same colour kolform 3
        ' and 4 store.
        If Deklar.wybraneTlo = Color.Transparent Then
            panKolorystyka.BackgroundImage = My.Resources.niebo5
        Else
            panKolorystyka.BackgroundImage = Nothing
            panKolorystyka.BackColor = Color.FromArgb(64, 64, 64)
        End If

        'modyfikacja kolorów horoskopu i aspektów
        If zmianaKoloru = True Then
            ' wybierzHoroskop already writes tlo + 1 to lblWybór, so the label reads, for example,
            ' "4" when tlo is 3.
            wybierzHoroskop()
            wybierzAspekty()
            lblWybór.Text = (Deklar.tlo + 1).ToString
        End If
    End Sub

End Class
