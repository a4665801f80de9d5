Partial Public Class frmKalendarz
    Inherits System.Windows.Forms.Form

    Dim wejscie As Boolean                                                    ' aktywuje grafikę tylko po wejściu z innej formy
    '-----------------------------------------------------------Resize formy-----------------------------------------------------------------------
    Private Sub frmKalendarz_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The order of controls must match the indexes 0 to 6 of the karta arrays.
        Dim K(6) As Control                                                   ' macierz na kontrolki formy
        K = New Control() {picLogo, lblKalendarz, lblOsoba, lblData, lblAyanamsa, panKalendarz, lblCopy}
        forma = "Kalendarz"
        Me.Left = 0
        Me.Top = 0
        ' Layout runs only while the form has no caption and blokResize is off, but the form is
        ' still moved to the corner first.
        If blokResize = True Or Me.Text <> Nothing Then Exit Sub 'pozostałe warunki sprawdzane są w Procedurze Resize
        '--------------------------------------------------ustalenie rozmiaru formy ----------------------------------------- --------------------------
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 70
        '------------------------------------------------ ustalenie skali zmiany formy----------------------------------------------------------------
        If lupka Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 640
            ' skalaF takes the smaller scale, e.g. 1980x960 gives skalaX 2, skalaY 1.5 and skalaF
            ' 1.5.
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1
            skalaY = 1
        End If
        '-------------------------------------------------------- Gdy forma itp jest za mała ----------------------------------------------------------------------------
        If blokuj = True And lupka = True Then
            Me.MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajDaneLocal()
        End If
        ' Because VB reads the first = as assignment, this is true only when lupka differs from
        ' skalaFormy, which marks a switch of the lupka setting since the last pass.
        zmianaRozmiaru = (lupka = skalaFormy) = False
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru = True Then             ' w przypadku powrotu do Lupka = Nie bez zmiany rozmiaru
            Me.BackgroundImage = Nothing
            Exit Sub
        End If
        ' And binds tighter than Or, so a zero scale alone is enough to leave.
        If skalaX = 0.0 Or skalaY = 0.0 Or skalaFormy = lupka And zmianaRozmiaru = False Then Exit Sub
        ' Do wstępnego ustawienia kontrolek lub przy każdej zmianie rozmiaru
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then Me.BackgroundImage = Nothing
        If blokuj = False Then
            For i As Int16 = 0 To 6
                K(i).Left = kartaL(i) * skalaX
                K(i).Top = kartaT(i) * skalaY
                K(i).Width = kartaW(i) * skalaX
                K(i).Height = kartaH(i) * skalaY
                ' Font size follows skalaF, the smaller scale, e.g. 12 at skalaF 1.5 becomes 18.
                K(i).Font = New Font(K(i).Font.Name, kartaF(i) * skalaF, K(i).Font.Style, K(i).Font.Unit)
            Next
        End If
        '---------------------------------------Zapis tła Skaly 1 lub > 1 jeżeli niebo nie było zapisane z innej formy-----------------------------------
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And wejscie = False Then
            Me.BackgroundImage = My.Resources.niebo5
        End If
        '-----------------------------------Gdy powrót do Lupka = Tak i skala = 1 lub >1 lub powrót z Zapis ustawień wystroju bez zmiany tła-----------------------------------------------
        If skalaX = 1 And skalaY = 1 Or (skalaX > 1 And skalaY > 1) Then
            ' Clearing the change flag here makes the next pass at the same scale exit early.
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If
    End Sub
    Private Sub frmKalendarz_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Storing the current lupka makes a later switch show up as a size change.
        skalaFormy = lupka
    End Sub
    Private Sub frmKalendarz_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        '---------------------Zapisywanie tła do formy--------------------------
        If Me.Visible = True And forma = "Kalendarz" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = My.Resources.niebo5
            wejscie = False
        End If
        ' And binds tighter than Or, so the dark grey background alone clears the image.
        If lupka = True And forma <> "Kalendarz" And Me.Visible = False Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub
    '--------------------------------------------Obsługa Kopii ekranowych przez podwójne kliknięcie na plątnie------------------------------------------------------------------
    Private Sub frmKalendarz_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        If MdiParent Is Nothing Then
            kopiaAkt = Me.Text.Substring(0, 3)
            kopiaOrient = True
            sciezynka = Application.StartupPath & "\Kopie ekranowe\" & kopiaHor(kopiaAkt)
            Using obraz As Image = frmAstrolog.GetDecoratedFormImage()
                obraz.Save(sciezynka, Drawing.Imaging.ImageFormat.Png)
            End Using
            MsgBox("Obraz kopii zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis bitmapy w formacie Png")
            kopiaDruk(kopiaAkt) = True
        End If
    End Sub
    Private Sub frmKalendarz_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If MdiParent Is Nothing Then
            ' The first three characters of the caption must convert to a Byte.
            kopiaHor(CByte(Me.Text.Substring(0, 3))) = "usunięto z paska"
        End If
    End Sub
End Class
