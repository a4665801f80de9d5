' Fills a month's calendar tables with daily "W Ks." and "Z Ks." entries and sets up this form's
' window. ObliczWZKsiezyc walks days 1 to wd and calls godzplan for each day. It then reads back
' gw/fw and gz/fz and writes entries into the shared TABKDRUK, TABKDATA and TABKRODZ arrays,
' moving hours of 24 or more to the next day. Load records the controls' first layout once through
' wczytajDaneLocal, then either starts frmAstrolog.Timer1 or, for a copy, calls ObliczKalendarz at
' once. Activated sizes the form from frmAstrolog and sets the skala factors.
Partial Public Class frmKalendarz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tabWZK keeps, per day index 0 to 31, the last hour and minute recorded: columns 1–2 for "W
    ''' Ks." and 3–4 for "Z Ks.". The value 100 is not a valid hour or minute, so the first time
    ''' after a reset always counts as new. blokuj stays True until the layout is captured.
    ''' </summary>
    Dim tabWZK(31, 4) As Integer, sckal As String, blokuj As Boolean = True, skalaFormy As Boolean
    ''' <summary>
    ''' Left, Width, Top, Height and font size of the seven controls listed in wczytajDaneLocal,
    ''' indexed 0–6 in that list's order.
    ''' </summary>
    Dim kartaL(6) As Integer, kartaW(6) As Integer, kartaT(6) As Integer, kartaH(6) As Integer, kartaF(6) As Single

    Friend WithEvents picLogo As PictureBox
    Friend WithEvents lblCopy As Label

    Private Sub ObliczWZKsiezyc()
        Dim a As Short, b As Byte, c As Short
        ' unic is forced to 1 here and set from uniw at the end; sckal keeps sc because the loop
        ' overwrites sc with "0".
        unic = 1
        lh = lm / 15
        y = yp
        m = mp
        d = 1
        g = 0
        f = 0
        datajul()
        verdat()
        ' Every day from index 0 to wd is set back to the sentinel, so no time kept from an
        ' earlier run suppresses a new entry.
        For k As Byte = 0 To wd
            tabWZK(k, 1) = 100
            tabWZK(k, 2) = 100
            tabWZK(k, 3) = 100
            tabWZK(k, 4) = 100
        Next
        zmiana = "n"
        SprawdzStrefe(1)
        sckal = sc
        lw = "f"
        aw = "15"
        bw = "2"
        b = CByte(bw)
        horoskop = "horyzont"
        odkryj = "kalendarzBio"
        Do
            g = 0
            f = 0
            sc = "0"
            ' After godzplan, gw/fw and gz/fz are read for day d. When ha90 is set, the menu is
            ' reloaded and the sub ends, leaving unic and odkryj as set above.
            godzplan(graph)
            If ha90 = True Then
                wczytajMenu(1)
                Exit Sub
            End If
            ' The tabWZK comparison skips a time that the previous day's rollover already wrote
            ' for this day, so it is not listed twice.
            If gw >= 0 And gw < 24 And (tabWZK(d, 1) <> gw Or tabWZK(d, 2) <> fw) Then
                tabWZK(d, 1) = gw
                tabWZK(d, 2) = fw
                For c = 1 To 12
                    ' The entry takes the first empty slot of 1–12, and slot 0 holds the count as
                    ' text, so "2" becomes "3". With all twelve full, nothing is added. The time
                    ' text is two characters of ng at 2*gw+1; for example, gw=7 reads characters
                    ' 15–16.
                    If TABKDRUK(d, c) = Nothing Then
                        TABKDRUK(d, c) = "W Ks."
                        a = CShort(TABKDRUK(d, 0))
                        TABKDRUK(d, 0) = (a + 1).ToString
                        TABKDATA(d, c) = Mid$(ng, 2 * gw + 1, 2) + ":" + Mid$(ng, 2 * fw + 1, 2)
                        TABKRODZ(d, c) = 9
                        Exit For
                    End If
                Next c
            ElseIf gw > 23 And d < wd Then
                gw -= 24
                tabWZK(d + 1, 1) = gw
                tabWZK(d + 1, 2) = fw
                For c = 1 To 12
                    If TABKDRUK(d + 1, c) = Nothing Then
                        TABKDRUK(d + 1, c) = "W Ks."
                        a = CShort(TABKDRUK(d + 1, 0))
                        TABKDRUK(d + 1, 0) = (a + 1).ToString
                        TABKDATA(d + 1, c) = Mid$(ng, 2 * gw + 1, 2) + ":" + Mid$(ng, 2 * fw + 1, 2)
                        TABKRODZ(d + 1, c) = 9
                        Exit For
                    End If
                Next c
            End If
            ' A setting later than the rising on the same day is added without the duplicate
            ' check.
            If gz > gw And gz < 24 Then
                tabWZK(d, 3) = gz
                tabWZK(d, 4) = fz
                For c = 1 To 12
                    If TABKDRUK(d, c) = Nothing Then
                        TABKDRUK(d, c) = "Z Ks."
                        a = CShort(TABKDRUK(d, 0))
                        TABKDRUK(d, 0) = (a + 1).ToString
                        TABKDATA(d, c) = Mid$(ng, 2 * gz + 1, 2) + ":" + Mid$(ng, 2 * fz + 1, 2)
                        TABKRODZ(d, c) = 10
                        Exit For
                    End If
                Next c
            ElseIf gz < gw And d <= wd And (tabWZK(d, 3) <> gz Or tabWZK(d, 4) <> fz) Then
                tabWZK(d, 3) = gz
                tabWZK(d, 4) = fz
                For c = 1 To 12
                    If TABKDRUK(d, c) = Nothing Then
                        TABKDRUK(d, c) = "Z Ks."
                        a = CShort(TABKDRUK(d, 0))
                        TABKDRUK(d, 0) = (a + 1).ToString
                        TABKDATA(d, c) = Mid$(ng, 2 * gz + 1, 2) + ":" + Mid$(ng, 2 * fz + 1, 2)
                        TABKRODZ(d, c) = 10
                        Exit For
                    End If
                Next c
            ElseIf gz > 23 And d < wd Then
                gz -= 24
                tabWZK(d + 1, 3) = gz
                tabWZK(d + 1, 4) = fz
                For c = 1 To 12
                    If TABKDRUK(d + 1, c) = Nothing Then
                        TABKDRUK(d + 1, c) = "Z Ks."
                        a = CShort(TABKDRUK(d + 1, 0))
                        TABKDRUK(d + 1, 0) = (a + 1).ToString
                        TABKDATA(d + 1, c) = Mid$(ng, 2 * gz + 1, 2) + ":" + Mid$(ng, 2 * fz + 1, 2)
                        TABKRODZ(d + 1, c) = 10
                        Exit For
                    End If
                Next c
            End If
            d += 1
        Loop While d <= wd
        unic = uniw
        odkryj = ""
    End Sub

    Private Sub wczytajDaneLocal()
        Dim kontrolki() As Control = {picLogo, lblKalendarz, lblOsoba, lblData, lblAyanamsa, panKalendarz, lblCopy}
        ' Only the first call records the sizes, so later scaling can always start from the layout
        ' as designed.
        If blokuj = True Then
            For i As Int16 = 0 To 6
                kartaL(i) = kontrolki(i).Left
                kartaT(i) = kontrolki(i).Top
                kartaW(i) = kontrolki(i).Width
                kartaH(i) = kontrolki(i).Height
                kartaF(i) = kontrolki(i).Font.Size
            Next i
            blokuj = False
        End If
    End Sub

    Private Sub frmKalendarz_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.Left = 0
        Me.Top = 0
        forma = "Kalendarz"

        ' Sizing runs only when blokResize is False and the form has no caption.
        If blokResize = True Or Me.Text <> Nothing Then Exit Sub

        If lupka = False Then
            frmAstrolog.Width = 1010
            frmAstrolog.Height = 710
        End If

        ' At 1010x710 this gives 990x640, so skalaX = skalaY = 1. skalaF takes the smaller factor
        ' so content fits both ways; at 1200x700 it is 630/640 ≈ 0.98, not 1180/990 ≈ 1.19.
        Me.Width = frmAstrolog.Width - 20
        Me.Height = frmAstrolog.Height - 70
        skalaX = Me.Width / 990
        skalaY = Me.Height / 640
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New; a copy (Kopia) stays a free window.
        If Not kopiuj Then Me.MdiParent = frmAstrolog
    End Sub

    Private Sub frmKalendarz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default instance gets frmAstrolog as parent even when it was created as a copy.
        If Me Is My.Forms.frmKalendarz Then Me.MdiParent = frmAstrolog
        forma = "Kalendarz"
        skalaFormy = lupka

        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If

        menuHide()
        frmAstrolog.mnuNowy.Visible = True
        frmAstrolog.mnuKontynuacja.Visible = True
        menuShow()

        wczytajDaneLocal()

        If kopiuj = False Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        Else
            ' Clearing kopiuj makes later new instances attach to frmAstrolog in New.
            ObliczKalendarz()
            kopiuj = False
        End If
    End Sub

End Class
