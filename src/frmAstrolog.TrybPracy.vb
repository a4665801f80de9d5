Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    'stałe wykorzystywane do renderowania bitmap
    'ustawianie zakresu okien
    'Zaladowanie panelu
    Public WithEvents Timer2 As System.Windows.Forms.Timer

#Region "Ustawianie drukarki"

    Public Shared Function SetDefaultPrinter(ByVal strPrinterName As String) As Boolean

        'Object dla Zmiany ustawień drukarki
        Dim PrintDoc As New System.Drawing.Printing.PrintDocument()
        'Object ustawień drukarki
        Dim Drukarka As System.Drawing.Printing.PrinterSettings = PrintDoc.PrinterSettings
        'Zmienne pod dauyku 
        Dim DefaultPrinter As String = Drukarka.PrinterName

        'Wtrysk op. sys 
        Dim wScriptObj As Object = CreateObject("WScript.Network") 'Run-time objekt 

        ' CreateObject is outside the Try, so a failure to create WScript.Network reaches the
        ' caller instead of returning False.
        Try

            'Set Default Printer
            wScriptObj.SetDefaultPrinter(strPrinterName)

            'Update - Ustawienia Drukarki
            PrintDoc.PrinterSettings.PrinterName = strPrinterName

            ' The system default has already been changed. If the name is not a valid printer, the
            ' previous default read before the change is restored and False is returned.
            If PrintDoc.PrinterSettings.IsValid Then

                Return True

            Else
                'Przywróć do Default 
                wScriptObj.SetDefaultPrinter(DefaultPrinter)

                Return False

            End If

        Catch ex As Exception
            'Przywróć do Default 
            wScriptObj.SetDefaultPrinter(DefaultPrinter)

            ' Any error while switching also restores the previous default.
            Return False
        Finally
            'Clear Resources
            wScriptObj = Nothing
            PrintDoc = Nothing
        End Try


    End Function
#End Region

    Public Function GetDecoratedFormImage() As Bitmap
        ' Creates a Bitmap and draws the form into it

        'Identyfikacja formy, którą chcemy skopiować do clipboard
        Dim form1 As Form = Nothing
        ' The magnifier window takes precedence over every other forma value except "Zestawienie",
        ' which is captured from its own form.
        If Deklar.lupa And Deklar.forma <> "Zestawienie" Then
            form1 = My.Forms.frmLupa
        ElseIf Deklar.forma = "Fazy" Then
            form1 = My.Forms.frmFazy
        ElseIf Deklar.forma = "Zaćmienia" Then
            form1 = My.Forms.frmZacmienia
        ElseIf Deklar.forma = "Leonowe" Then
            form1 = My.Forms.frmLeonowe
        ElseIf Deklar.forma = "AspektyK" Then
            form1 = My.Forms.frmAspektyK
        ElseIf Deklar.forma = "AspektyW" Then
            form1 = My.Forms.frmAspektyW
        ElseIf Deklar.forma = "AspektyG" Then
            form1 = My.Forms.frmAspektyG
        ElseIf Deklar.forma = "Efemerydy" Then
            form1 = My.Forms.frmEfemerydy
        ElseIf Deklar.forma = "Sfera" Then
            form1 = My.Forms.frmSfera
        ElseIf Deklar.forma = "Sferyczne" Then
            form1 = My.Forms.frmSferyczne
        ElseIf Deklar.forma = "Taniec" Then
            form1 = My.Forms.frmTaniec
        ElseIf Deklar.forma = "Arabskie" Then
            form1 = My.Forms.frmArabskie
        ElseIf Deklar.forma = "Gwiazdy" Then
            form1 = My.Forms.frmGwiazdy
        ElseIf Deklar.forma = "Gwiazdy133" Then
            form1 = My.Forms.frmGwiazdy133
        ElseIf Deklar.forma = "GodzPlanet" Then
            form1 = My.Forms.frmGodzPlanet
        ElseIf Deklar.forma = "Kalendarz" Then
            form1 = My.Forms.frmKalendarz
        ElseIf Deklar.forma = "Figury" Then
            form1 = My.Forms.frmFigury
        ElseIf Deklar.forma = "Progresje" Then
            form1 = My.Forms.frmProgresje
        ElseIf Deklar.forma = "Firdaria" Then
            form1 = My.Forms.frmFirdaria
        ElseIf Deklar.forma = "Szukacz" Then
            form1 = My.Forms.frmSzukacz
        ElseIf Deklar.forma = "Figury" Then
            form1 = My.Forms.frmFigury
        ElseIf Deklar.forma = "Zestawienie" Then
            form1 = My.Forms.frmZestawienie
        ElseIf Deklar.forma = "Tattwy" Then
            form1 = My.Forms.frmTattwy
        ElseIf Deklar.forma = "Midpunkty" Then
            form1 = My.Forms.frmMidpunkty
        ElseIf Deklar.forma = "Human Design" Then
            form1 = My.Forms.frmBiorezonans
        ElseIf Deklar.forma = "Kopie" Then
            form1 = My.Forms.frmMala
        Else
            form1 = My.Forms.frm1
        End If

        Dim myGraphics As Graphics = form1.CreateGraphics()
        Dim bmp As New Bitmap(form1.Width, form1.Height, myGraphics)


        If form1 Is My.Forms.frmLupa Or form1 Is My.Forms.frmZestawienie Then
            ' For frmLupa and frmZestawienie the bitmap is trimmed by 16 pixels in width and 67 in
            ' height, e.g. an 800x600 window gives 784x533. This must stay in step with the 8,59
            ' source offset in the copy below.
            bmp = New Bitmap(form1.Width - 16, form1.Height - 67, myGraphics)
        ElseIf form1 Is My.Forms.frmTaniec Then
            ' Keeps 82% of the width, e.g. 1000 pixels gives 820. The Double result is converted
            ' to Integer.
            bmp = New Bitmap(form1.Width - 0.18 * form1.Width, form1.Height, myGraphics)

        End If

        Dim g As Graphics = Graphics.FromImage(bmp)

        ' The window is copied from the screen from its top left corner, so the frame and title
        ' bar come with the contents: the corner lies a border width left of the client area and
        ' the rest of the frame above it.
        Dim ramka As Integer = (form1.Width - form1.ClientSize.Width) \ 2
        Dim okno As Point = form1.PointToScreen(New Point(-ramka, ramka + form1.ClientSize.Height - form1.Height))
        If form1 Is My.Forms.frmLupa Or form1 Is My.Forms.frmZestawienie Then
            ' Starting the copy at 8,59 skips the left border and the title area, matching the 16
            ' and 67 pixels trimmed from the bitmap.
            okno.Offset(8, 59)
        End If
        ' Only the part of the window that is on the screen can be copied; the rest stays blank.
        Dim zrodlo As Rectangle = Rectangle.Intersect(New Rectangle(okno, bmp.Size), SystemInformation.VirtualScreen)
        If zrodlo.Width > 0 And zrodlo.Height > 0 Then g.CopyFromScreen(zrodlo.Location, zrodlo.Location - New Size(okno), zrodlo.Size)
        g.Dispose()
        Return bmp
    End Function


    ' CaptureControlArea: Gets an image of part of the screen (control.Width,Height ) offset by (0,0)

    Private Function CaptureControlArea(ByVal ctr As Form) As Bitmap
        ' Determine the control to capture.  The argument will just limit the shape of what's captured
        ' Create the bitmap that the image will be copied to
        Dim bm As New Bitmap(ctr.Width, ctr.Height)
        Dim g As Graphics = Graphics.FromImage(bm)
        ' translate the alignment of the form windows to cancel it out
        ' we want a grab at screen 0,0 offset by Left,Right to move it to cancel frame offset
        Dim oldLeft As Integer = Me.Left
        Dim oldTop As Integer = Me.Top
        Me.Left = -6    ' this.Left is .FormBorderStyle dependent
        Me.Top = -56
        ' do the capture starting at form coord 0,0 so that the MainMenuStrip is included
        g.CopyFromScreen(ctr.PointToClient(New Point(0, 0)),
            New Point(0, 0), New Size(ctr.Width, ctr.Height))

        ' retore the form alignment
        Me.Left = oldLeft
        Me.Top = oldTop
        ' return the bitmap
        Return bm
    End Function

#Region "Ustawianie trybu pracy"

    Private Sub frmAstrolog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        'ustawienie rozmiaru planszy apletu przy ponownym wyświetlaniu

        Deklar.lupka = (Me.WindowState = FormWindowState.Maximized)
        If WindowState <> FormWindowState.Minimized Then
            If Not Deklar.lupka Then
                'Menu moze byc pomniejszone okienkami lub nieadekwatne
                'regulowane wymiary przy powrocie 
                Deklar.skalaX = 1
                Deklar.skalaY = 1
                Deklar.skalaF = 1
                znajdzTyp()
                If Deklar.centruj Then
                    ' Left is assigned only when it differs, so activation does not move the
                    ' window when it is already centred. For example, pixX 1024 and Width 800 give
                    ' 112.
                    If Me.Left <> CInt((Deklar.pixX - Me.Width) / 2) Then
                        Me.Left = (Deklar.pixX - Me.Width) / 2
                    End If
                    ' For a Boolean flag CShort(True) is -1, so a False orient lifts the window 20
                    ' pixels above centre. For example, pixY 768 and Height 600 give 84 - 20 = 64.
                    If Me.Top <> CInt((Deklar.pixY - Me.Height) / 2) + 20 * CShort(Not Deklar.orient) Then
                        Me.Top = CInt((Deklar.pixY - Me.Height) / 2) + 20 * CShort(Not Deklar.orient)
                    End If
                End If
                ' The panel is rebuilt only in menu mode, once the fade-in has reached full
                ' opacity and no resize is in progress. Stopping Timer2 before Start restarts its
                ' interval.
                If Deklar.horoskop = "menu" And Me.Opacity = 1 And Not Deklar.zmianaRozmiaru Then
                    Timer2.Stop()
                    Me.Panel1.Visible = False
                    Me.Panel1.Width = Me.Width - 17
                    Me.Panel1.Height = Me.Height - 96
                    Timer2.Start()
                End If
            ElseIf Deklar.lupka And Deklar.horoskop = "menu" And Me.Opacity = 1 And Not Deklar.zmianaRozmiaru Then
                Timer2.Stop()
                Me.Panel1.Visible = False
                Me.Panel1.Width = Me.Width - 17
                Me.Panel1.Height = Me.Height - 96
                ' When maximized, the old background is also dropped, so the panel is not shown
                ' with an image sized for the previous window.
                Me.Panel1.BackgroundImage = Nothing
                Timer2.Start()
            ElseIf Deklar.lupka Then
            End If
            'Zmiana funkcji skrótów klawiszowych 27/09/2022               

            Me.imgPDF.ShortcutKeys = Keys.Control Or Keys.Z

            ' Shortcuts are active only in menu mode. Elsewhere they are cleared unless formFrm1
            ' is set, so Ctrl+S, L, R, T, A, P, D and M do not open charts from this menu.
            If Deklar.horoskop = "menu" Then
                Deklar.formFrm1 = False

                mnuSolariusz.ShortcutKeys = Keys.Control Or Keys.S
                mnuLunariusz.ShortcutKeys = Keys.Control Or Keys.L
                mnuRadix.ShortcutKeys = Keys.Control Or Keys.R
                mnuHoroskopTranzytowy.ShortcutKeys = Keys.Control Or Keys.T
                mnuSzukAspPla.ShortcutKeys = Keys.Control Or Keys.A
                mnuHorProgSek.ShortcutKeys = Keys.Control Or Keys.P
                mnuHorDyrekPry.ShortcutKeys = Keys.Control Or Keys.D
                mnuMundoskop.ShortcutKeys = Keys.Control Or Keys.M

            Else
                'Jeżeli okno Frm nie jest aktywne
                If Deklar.formFrm1 = False Then
                    mnuSolariusz.ShortcutKeys = Keys.None
                    mnuLunariusz.ShortcutKeys = Keys.None
                    mnuRadix.ShortcutKeys = Keys.None
                    mnuHoroskopTranzytowy.ShortcutKeys = Keys.None
                    mnuSzukAspPla.ShortcutKeys = Keys.None
                    mnuHorProgSek.ShortcutKeys = Keys.None
                    mnuHorDyrekPry.ShortcutKeys = Keys.None
                    mnuMundoskop.ShortcutKeys = Keys.None
                End If

            End If
        End If

    End Sub

    Private Sub frmAstrolog_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' If the window loses focus during the fade-in, the fade is finished at once: full
        ' opacity, or 0.85 while the editor is open. Timer1 is then stopped.
        If Deklar.wyrazOpa = "start" And Me.Opacity < 1 Then
            If Not Deklar.formEdyt Then
                Me.Opacity = 1
            Else
                Me.Opacity = 0.85
            End If
            Timer1.Stop()

        End If
        ' porownaj runs only once until sprawdz is cleared again.
        If Not Deklar.sprawdz Then
            Roboczy.porownaj()
            Deklar.sprawdz = True
        End If
        Timer2.Stop()
        Me.Panel1.Visible = False
        Timer2.Stop()

    End Sub

#End Region

#Region "Ładowanie i wychodzenie z programu"

    Private Sub frmAstrolog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The value "close" skips all shutdown work. A disabled menu exits the application
        ' directly. Otherwise koniec runs only outside the meta, formularz, stylXP and błąd
        ' states.
        If Deklar.wyraz1 <> "close" Then
            If Not Me.menuAstrolog2.Enabled Then
                Application.Exit()
            Else
                If Deklar.wyrazOpa <> "meta" And Deklar.wyrazOpa <> "formularz" And Deklar.wyrazOpa <> "stylXP" And Me.menuAstrolog2.Enabled And Deklar.wyraz1 <> "błąd" Then
                    Proced.koniec()
                End If
            End If
        End If
    End Sub

    Private Sub frmAstrolog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'wyjście z edytora, close inicjowane przez taskbar!! - nie jest wstrzymywane
        If Deklar.foremka = "GwiazdOpis" Then
            ' The star description window is closed first, because a close started from the
            ' taskbar is not held back.
            frmGwiazdOpis.Close()
        End If

        ' Confirmation is asked only for a close the user started. Backup, close, meta, stylXP,
        ' formularz and błąd states, or a disabled menu, close without asking.
        If Deklar.wyraz0 <> "backup" And Deklar.wyraz1 <> "close" And Deklar.wyrazOpa <> "meta" And Deklar.wyrazOpa <> "stylXP" _
           And Deklar.wyrazOpa <> "formularz" And Deklar.wyrazOpa <> "błąd" And Me.menuAstrolog2.Enabled And Deklar.wyraz1 <> "błąd" Then
            ' While rektkol is set, wyraz1 is marked "anuluj" for the duration of the prompt and
            ' cleared again if the user declines.
            If Deklar.rektkol Then Deklar.wyraz1 = "anuluj"
            If MsgBox("Czy na pewno chcesz zamknąć program ?" + vbCrLf _
               + "W celu zamknięcia programu używaj opcji menu Koniec", MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
                        "Zamknięcie programu Astrolog") = MsgBoxResult.No Then
                e.Cancel = True
                If Deklar.rektkol Then Deklar.wyraz1 = vbNullString
            End If
        End If


    End Sub

    Private Sub Astrolog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'definicja zmiennych
        Deklar.ctr = 0
        Deklar.horoskop = "menu"
        ' The form starts fully transparent. Timer1 raises the opacity while wyrazOpa is "start".
        Opacity = 0               ' niewidoczny formularz
        Deklar.wyrazOpa = "start"   'zmienna informująca Timer1 o ożywianiu formularza
        Timer1.Enabled = True     'dostęp do: menu/zmianaStylu
    End Sub

#End Region

#Region "Główne menu programu"
    Private Sub mnuRadix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRadix.Click
        ' If frm1 is open, it is hidden and menu 0 is reloaded before switching to the natal
        ' chart.
        If Deklar.formFrm1 Then
            My.Forms.frm1.Hide() : Me.Hide()
            Proced.wczytajMenu(0)
        End If
        Deklar.horoskop = "radix"
        Deklar.blokspis = False
        Deklar.horoskopbiezacy = False
        Me.Hide()
        Proced.frmMenuHide()
        Deklar.ctr = 1
        Deklar.lw = "r"
        Proced.wpiszPodtytuł()
        My.Forms.frmDane.Show()
        ' The menu is shown again only after frmDane has been opened.
        MyBase.Show()
    End Sub

    Private Sub mnuProgresje_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuProgresje.MouseLeave
        Me.mnuProgresje.ForeColor = Color.Gold
    End Sub

    Private Sub mnuProgresje_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuProgresje.MouseMove
        Me.mnuProgresje.ForeColor = Color.Black
    End Sub

    Private Sub mnuHoroskopy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHoroskopy.MouseLeave
        Me.mnuHoroskopy.ForeColor = Color.Gold
    End Sub

    Private Sub mnuHoroskopy_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuHoroskopy.MouseMove
        Me.mnuHoroskopy.ForeColor = Color.Black
    End Sub

    Private Sub mnuTranzyty_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTranzyty.MouseLeave
        Me.mnuTranzyty.ForeColor = Color.Gold
    End Sub

    Private Sub mnuTranzyty_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuTranzyty.MouseMove
        Me.mnuTranzyty.ForeColor = Color.Black
    End Sub

    Private Sub mnuDyrekcje_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDyrekcje.MouseLeave
        Me.mnuDyrekcje.ForeColor = Color.Gold
    End Sub

    Private Sub mnuDyrekcje_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuDyrekcje.MouseMove
        Me.mnuDyrekcje.ForeColor = Color.Black
    End Sub

#End Region

End Class
