' Lets the user view and edit the planet-to-sign table ds, where ds(row, planet) holds a sign
' number 1 to 12 or 0 for none. On the first load while blokuj is True, ds is filled and copied
' into the text-box grid by wpiszPlanety, and then every control's starting geometry and font size
' is recorded once. The click handlers of txtDS10, txtDS11 and txtDS12 add or remove signs 1, 2
' and 3 in ds rows 1 and 2 for ds column j+1. OK saves ds to władztwo.txt when iDruk(9) is 3 or
' more and then calls zmienWladztwo. Cancel restores iDruk(9) and calls WczytajWladztwo. Both
' close the form and show the settings or objects form along with the main window.
Partial Public Class frmWładztwo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies Left, Top, Width, Height and font size of the 73 controls in ctrls into slots 0 to 72
    ''' of the karta arrays, and of the twelve planet option buttons into slots 73 to 84. The order
    ''' of the ctrls literal fixes which slot belongs to which control, so inserting a control
    ''' shifts every later index.
    ''' </summary>
    Private Sub wczytajWładztwoLocal()
        Dim ctrls As Control() = {lblZnakZod, lblZZ0, lblZZ1, lblZZ2, lblZZ3, lblZZ4, lblZZ5, lblZZ6, lblZZ7, lblZZ8, lblZZ9, lblZZ10, lblZZ11, lblPlanWład, txtDS10, txtDS11, txtDS12, txtDS13, txtDS14, txtDS15, txtDS16, txtDS17, txtDS18, txtDS19, txtDS110, txtDS111, txtDS20, txtDS21, txtDS22, txtDS23, txtDS24, txtDS25, txtDS26, txtDS27, txtDS28, txtDS29, txtDS210, txtDS211, lblPlanWyw, txtDS30, txtDS31, txtDS32, txtDS33, txtDS34, txtDS35, txtDS36, txtDS37, txtDS38, txtDS39, txtDS310, txtDS311, txtDS3a0, txtDS3a1, txtDS3a2, txtDS3a3, txtDS3a4, txtDS3a5, txtDS3a6, txtDS3a7, txtDS3a8, txtDS3a9, txtDS3a10, txtDS3a11, lblWładztwo, optPojedyncze, optPodwójne, optTradycyjne, optWłasne, fraPlanety, lblText, lblUwaga, cmdAnuluj, cmdOK}
        Dim optCtrls As Control() = {optPlaneta0, optPlaneta1, optPlaneta2, optPlaneta3, optPlaneta4, optPlaneta5, optPlaneta6, optPlaneta7, optPlaneta8, optPlaneta9, optPlaneta10, optPlaneta11}

        If blokuj Then
            Dim i As Int16
            ' The bound 72 must stay equal to ctrls.Length - 1, since the literal above lists
            ' exactly 73 controls.
            For i = 0 To 72
                kartaL(i) = ctrls(i).Left
                kartaT(i) = ctrls(i).Top
                kartaW(i) = ctrls(i).Width
                kartaH(i) = ctrls(i).Height
                kartaF(i) = ctrls(i).Font.Size
            Next
            ' The option buttons share the same arrays, offset by 73 so they follow the 73 entries
            ' of ctrls.
            For i = 0 To 11
                kartaL(73 + i) = optCtrls(i).Left
                kartaT(73 + i) = optCtrls(i).Top
                kartaW(73 + i) = optCtrls(i).Width
                kartaH(73 + i) = optCtrls(i).Height
                kartaF(73 + i) = optCtrls(i).Font.Size
            Next
            ' Clearing the flag makes later calls leave the recorded values untouched.
            blokuj = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from ds. Each row is scanned planet by planet: when ds(row, p) = s,
    ''' character p of pla goes into sign s's first cell, or into the second cell if the first is
    ''' already filled. For example, ds(1,5)=1 and ds(2,3)=1 put character 5 in txtDS1(0) and
    ''' character 3 in txtDS2(0), because row 1 is scanned before row 2.
    ''' </summary>
    Private Sub wpiszPlanety()
        Dim i As Byte
        Dim k As Byte
        ' Emptying every cell first means signs with no planet come out blank, and the
        ' first-or-second cell test starts fresh.
        For i = 0 To 11 : txtDS1(i).Text = "" : txtDS2(i).Text = "" : txtDS3(i).Text = "" : txtDS3a(i).Text = "" : Next
        ' The frame and its labels are usable only in mode 3, the mode that Load forces.
        fraPlanety.Enabled = (iDruk(9) = 3) : lblText.Enabled = (iDruk(9) = 3) : lblUwaga.Enabled = (iDruk(9) = 3)

        For i = 0 To 11 : For k = 0 To 11
                If ds(1, i + 1) = k + 1 Then
                    ' In VB, comparing a String with Nothing treats Nothing as the empty string,
                    ' so this test behaves like the "" tests in the loops below.
                    If txtDS1(k).Text = Nothing Then
                        txtDS1(k).Text = Mid$(pla, i + 1, 1)
                    Else
                        txtDS2(k).Text = Mid$(pla, i + 1, 1)
                    End If
                End If
            Next : Next
        For i = 0 To 11 : For k = 0 To 11
                If ds(2, i + 1) = k + 1 Then
                    If txtDS1(k).Text = "" Then
                        txtDS1(k).Text = Mid$(pla, i + 1, 1)
                    Else
                        txtDS2(k).Text = Mid$(pla, i + 1, 1)
                    End If
                End If
            Next : Next
        ' Row 3 fills its own pair of cells, txtDS3 and txtDS3a, so its planets never compete with
        ' rows 1 and 2 for space.
        For i = 0 To 11 : For k = 0 To 11
                If ds(3, i + 1) = k + 1 Then
                    If txtDS3(k).Text = "" Then
                        txtDS3(k).Text = Mid$(pla, i + 1, 1)
                    Else
                        txtDS3a(k).Text = Mid$(pla, i + 1, 1)
                    End If
                End If
            Next : Next
        ' The arrays are copied into the named boxes one by one. The same iDruk(9) < 3 test makes
        ' each cell read-only, and the click handlers check that before they change ds.
        txtDS10.Text = txtDS1(0).Text : txtDS11.Text = txtDS1(1).Text : txtDS12.Text = txtDS1(2).Text : txtDS13.Text = txtDS1(3).Text : txtDS14.Text = txtDS1(4).Text : txtDS15.Text = txtDS1(5).Text : txtDS16.Text = txtDS1(6).Text : txtDS17.Text = txtDS1(7).Text : txtDS18.Text = txtDS1(8).Text : txtDS19.Text = txtDS1(9).Text : txtDS110.Text = txtDS1(10).Text : txtDS111.Text = txtDS1(11).Text
        txtDS10.ReadOnly = iDruk(9) < 3 : txtDS11.ReadOnly = iDruk(9) < 3 : txtDS12.ReadOnly = iDruk(9) < 3 : txtDS13.ReadOnly = iDruk(9) < 3 : txtDS14.ReadOnly = iDruk(9) < 3 : txtDS15.ReadOnly = iDruk(9) < 3 : txtDS16.ReadOnly = iDruk(9) < 3 : txtDS17.ReadOnly = iDruk(9) < 3 : txtDS18.ReadOnly = iDruk(9) < 3 : txtDS19.ReadOnly = iDruk(9) < 3 : txtDS110.ReadOnly = iDruk(9) < 3 : txtDS111.ReadOnly = iDruk(9) < 3
        txtDS20.Text = txtDS2(0).Text : txtDS21.Text = txtDS2(1).Text : txtDS22.Text = txtDS2(2).Text : txtDS23.Text = txtDS2(3).Text : txtDS24.Text = txtDS2(4).Text : txtDS25.Text = txtDS2(5).Text : txtDS26.Text = txtDS2(6).Text : txtDS27.Text = txtDS2(7).Text : txtDS28.Text = txtDS2(8).Text : txtDS29.Text = txtDS2(9).Text : txtDS210.Text = txtDS2(10).Text : txtDS211.Text = txtDS2(11).Text
        txtDS20.ReadOnly = iDruk(9) < 3 : txtDS21.ReadOnly = iDruk(9) < 3 : txtDS22.ReadOnly = iDruk(9) < 3 : txtDS23.ReadOnly = iDruk(9) < 3 : txtDS24.ReadOnly = iDruk(9) < 3 : txtDS25.ReadOnly = iDruk(9) < 3 : txtDS26.ReadOnly = iDruk(9) < 3 : txtDS27.ReadOnly = iDruk(9) < 3 : txtDS28.ReadOnly = iDruk(9) < 3 : txtDS29.ReadOnly = iDruk(9) < 3 : txtDS210.ReadOnly = iDruk(9) < 3 : txtDS211.ReadOnly = iDruk(9) < 3
        txtDS30.Text = txtDS3(0).Text : txtDS31.Text = txtDS3(1).Text : txtDS32.Text = txtDS3(2).Text : txtDS33.Text = txtDS3(3).Text : txtDS34.Text = txtDS3(4).Text : txtDS35.Text = txtDS3(5).Text : txtDS36.Text = txtDS3(6).Text : txtDS37.Text = txtDS3(7).Text : txtDS38.Text = txtDS3(8).Text : txtDS39.Text = txtDS3(9).Text : txtDS310.Text = txtDS3(10).Text : txtDS311.Text = txtDS3(11).Text
        txtDS30.ReadOnly = iDruk(9) < 3 : txtDS31.ReadOnly = iDruk(9) < 3 : txtDS32.ReadOnly = iDruk(9) < 3 : txtDS33.ReadOnly = iDruk(9) < 3 : txtDS34.ReadOnly = iDruk(9) < 3 : txtDS35.ReadOnly = iDruk(9) < 3 : txtDS36.ReadOnly = iDruk(9) < 3 : txtDS37.ReadOnly = iDruk(9) < 3 : txtDS38.ReadOnly = iDruk(9) < 3 : txtDS39.ReadOnly = iDruk(9) < 3 : txtDS310.ReadOnly = iDruk(9) < 3 : txtDS311.ReadOnly = iDruk(9) < 3
        txtDS3a0.Text = txtDS3a(0).Text : txtDS3a1.Text = txtDS3a(1).Text : txtDS3a2.Text = txtDS3a(2).Text : txtDS3a3.Text = txtDS3a(3).Text : txtDS3a4.Text = txtDS3a(4).Text : txtDS3a5.Text = txtDS3a(5).Text : txtDS3a6.Text = txtDS3a(6).Text : txtDS3a7.Text = txtDS3a(7).Text : txtDS3a8.Text = txtDS3a(8).Text : txtDS3a9.Text = txtDS3a(9).Text : txtDS3a10.Text = txtDS3a(10).Text : txtDS3a11.Text = txtDS3a(11).Text
        txtDS3a0.ReadOnly = iDruk(9) < 3 : txtDS3a1.ReadOnly = iDruk(9) < 3 : txtDS3a2.ReadOnly = iDruk(9) < 3 : txtDS3a3.ReadOnly = iDruk(9) < 3 : txtDS3a4.ReadOnly = iDruk(9) < 3 : txtDS3a5.ReadOnly = iDruk(9) < 3 : txtDS3a6.ReadOnly = iDruk(9) < 3 : txtDS3a7.ReadOnly = iDruk(9) < 3 : txtDS3a8.ReadOnly = iDruk(9) < 3 : txtDS3a9.ReadOnly = iDruk(9) < 3 : txtDS3a10.ReadOnly = iDruk(9) < 3 : txtDS3a11.ReadOnly = iDruk(9) < 3
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnuluj.Click
        ' Puts back the iDruk(9) value that Load overwrote with 3, before WczytajWladztwo runs.
        iDruk(9) = iDruk(0)

        WczytajWladztwo()
        ' The main window stays shown: under Mono a form shown while it is hidden stays hidden.
        Me.Close()
        ' blokklik is True only while the other forms are being shown and is reset right after.
        blokklik = True
        frmUstawienia.Show()
        frmAstrolog.Show()
        blokklik = False
    End Sub

    ''' <summary>
    ''' Every first-column cell must be filled; the first empty one stops the handler with a message
    ''' giving its 1-based row. Below mode 3 only zmienWladztwo runs; otherwise ds is saved to disk
    ''' first. After that, the six extra display objects are counted, and the user goes to
    ''' frmObiekty when more than four are on, or to frmUstawienia otherwise.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Dim i As Byte
        Dim k As Byte

        For i = 0 To 11
            If txtDS1(i).Text = "" Then
                MsgBox("Uzupełnij wiersz " + (i + 1).ToString + " pierwszej kolumny", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                Exit Sub
            End If
        Next
        If iDruk(9) < 3 Then
            zmienWladztwo()
        Else
            For i = 0 To 11
                If txtDS1(i).Text = "" Then
                    If txtDS2(i).Text <> "" Then
                        For k = 0 To 11
                            If ds(2, k + 1) = i + 1 Then
                                If ds(1, k + 1) <> 0 Then
                                    Exit For
                                End If
                                ds(1, k + 1) = i + 1 : ds(2, k + 1) = 0
                                Exit For
                            End If
                        Next
                        If j < 12 Then txtDS1(i).Text = txtDS2(i).Text : txtDS2(i).Text = "" Else MsgBox("Uzupełnij wpis planety w wierszu" + Str(i + 1) + " kolumny 1", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego") : Exit Sub
                    Else
                        MsgBox("Uzupełnij wpis planety w wierszu" + Str(i + 1) + " kolumny 1", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                        Exit Sub
                    End If
                End If
            Next

            ' Any file still open under FileNum is closed before a fresh number is taken from
            ' FreeFile, so two opens never share a number.
            If FileNum > 0 Then FileClose(FileNum) : FileNum = 0
            FileNum = FreeFile()
            ' Output mode overwrites władztwo.txt in the application folder. Print adds no line
            ' break, so the file is one line: 36 comma-terminated values (row 1 for planets 1 to
            ' 12, then rows 2 and 3), followed by the two flags written as True or False.
            FileOpen(FileNum, Application.StartupPath + "\władztwo.txt", OpenMode.Output)
            ' dekCer becomes True when planet 6 has a sign in any of the three rows, and dekEri
            ' when planet 12 does. For example, ds(3,6)=4 with nothing for planet 12 gives
            ' True,False.
            dekCer = False : dekEri = False
            For i = 1 To 3
                For k = 1 To 12
                    Print(FileNum, CStr(ds(i, k)) & ",")
                    If k = 6 And ds(i, k) > 0 Then
                        dekCer = True
                    ElseIf k = 12 And ds(i, k) > 0 Then
                        dekEri = True
                    End If
                Next
            Next
            Print(FileNum, (CStr(dekCer) & "," & CStr(dekEri)))
            FileClose(FileNum) : FileNum = 0

            ' zmienWladztwo is called only after the file has been closed.
            zmienWladztwo()
        End If

        ' If the six wys flags are VB Booleans, each True converts to -1, so negating the sum
        ' counts the flags that are set. Four set flags give 4 and pass the test below; five give
        ' 5 and redirect to frmObiekty.
        Deklar.k = -wysCer - wysEri - wysCzK - wysChi - wysVtx - wysPkt
        If Deklar.k > 4 Then
            MsgBox("W tej chwili wybranych jest powyżej 4 z 6 dodatkowych obiektów, które moga być wyświetlane w horoskopach" + vbNewLine + "Wejdź do wyboru wyświetlanych obiektów w ustawieniach menu i zminiejsz ich liczbę", MsgBoxStyle.Exclamation, "Wybór wyświetlanych obiektów")
            Me.Close()
            blokklik = True
            frmObiekty.Show()
        Else
            ' The main window stays shown, as in cmdAnuluj_Click.
            Me.Close()
            blokklik = True
            frmUstawienia.Show()
        End If

        ' Both branches reach this point, so the main window is shown and blokklik is reset on
        ' either path.
        frmAstrolog.Show()
        blokklik = False
    End Sub

    ''' <summary>
    ''' Places the form at the parent's top-left corner and sizes it to the main window minus 20 by
    ''' 43 pixels. Unless lupka is set, the main window is first forced to 1010 by 710, which makes
    ''' this form exactly 990 by 667, so every scale factor comes out as 1.
    ''' </summary>
    Private Sub frmWładztwo_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Me.Top = 0 : Me.Left = 0
        forma = "Władztwo"
        If lupka = False Then frmAstrolog.Width = 1010 : frmAstrolog.Height = 710
        Me.Width = frmAstrolog.Width - 20 : Me.Height = frmAstrolog.Height - 43

        ' skalaF takes the smaller ratio, so scaling uniformly by it stays within both dimensions.
        ' For example, a 1190 by 767 form gives skalaX ≈ 1.202 and skalaY ≈ 1.150, so skalaF ≈
        ' 1.150.
        skalaX = (Me.Width) / (990) : skalaY = (Me.Height) / (667)
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
    End Sub

    Private Sub frmWładztwo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        ' With the dark-grey theme the background image is dropped; any other theme keeps it and
        ' only BackColor is set.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else Me.BackColor = Color.FromArgb(16, 16, 32)
        forma = "Władztwo"
        skalaFormy = lupka
        txtDS10.BackColor = wybraneDane : txtDS11.BackColor = wybraneDane : txtDS12.BackColor = wybraneDane : txtDS13.BackColor = wybraneDane : txtDS14.BackColor = wybraneDane : txtDS15.BackColor = wybraneDane : txtDS16.BackColor = wybraneDane : txtDS17.BackColor = wybraneDane : txtDS18.BackColor = wybraneDane : txtDS19.BackColor = wybraneDane : txtDS110.BackColor = wybraneDane : txtDS111.BackColor = wybraneDane
        txtDS20.BackColor = wybraneDane : txtDS21.BackColor = wybraneDane : txtDS22.BackColor = wybraneDane : txtDS23.BackColor = wybraneDane : txtDS24.BackColor = wybraneDane : txtDS25.BackColor = wybraneDane : txtDS26.BackColor = wybraneDane : txtDS27.BackColor = wybraneDane : txtDS28.BackColor = wybraneDane : txtDS29.BackColor = wybraneDane : txtDS210.BackColor = wybraneDane : txtDS211.BackColor = wybraneDane
        txtDS30.BackColor = wybraneDane : txtDS31.BackColor = wybraneDane : txtDS32.BackColor = wybraneDane : txtDS33.BackColor = wybraneDane : txtDS34.BackColor = wybraneDane : txtDS35.BackColor = wybraneDane : txtDS36.BackColor = wybraneDane : txtDS37.BackColor = wybraneDane : txtDS38.BackColor = wybraneDane : txtDS39.BackColor = wybraneDane : txtDS310.BackColor = wybraneDane : txtDS311.BackColor = wybraneDane
        txtDS3a0.BackColor = wybraneDane : txtDS3a1.BackColor = wybraneDane : txtDS3a2.BackColor = wybraneDane : txtDS3a3.BackColor = wybraneDane : txtDS3a4.BackColor = wybraneDane : txtDS3a5.BackColor = wybraneDane : txtDS3a6.BackColor = wybraneDane : txtDS3a7.BackColor = wybraneDane : txtDS3a8.BackColor = wybraneDane : txtDS3a9.BackColor = wybraneDane : txtDS3a10.BackColor = wybraneDane : txtDS3a11.BackColor = wybraneDane

        ' Mode 3 is forced before wpiszPlanety runs, so the grid is filled in editable form with
        ' fraPlanety enabled. Cancel restores the earlier mode from iDruk(0).
        iDruk(9) = 3
        optWłasne.Checked = True
        If kolform > 0 Then optWłasne.BackColor = wybraneDane Else optWłasne.BackColor = ColorTranslator.FromOle(-2147483633)

        ' This runs only while blokuj is True. inicjujPlanety fills ds, wpiszPlanety copies it
        ' into the grid, and only then is the layout recorded, since wczytajWładztwoLocal also
        ' clears blokuj and so ends this path for later loads.
        If blokuj Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            inicjujPlanety()

            wpiszPlanety()
            wczytajWładztwoLocal()
        End If
    End Sub

    ''' <summary>
    ''' Toggles sign 1 for ds column j+1. A filled cell is cleared: the planet whose letter matches
    ''' and whose row-1 slot holds 1 has that slot zeroed; if none matches, the same search runs in
    ''' row 2. An empty cell gets character j+1 of pla unless that is refused below, and the closing
    ''' block then stores sign 1.
    ''' </summary>
    Private Sub txtDS10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtDS10.Click
        If txtDS10.ReadOnly Then Exit Sub
        If txtDS10.Text <> "" Then
            Dim i As Byte
            For i = 0 To 11
                If ds(1, i + 1) = 1 And txtDS10.Text = Mid$(pla, i + 1, 1) Then ds(1, i + 1) = 0 : Exit For
            Next
            ' A For loop that ends without Exit For leaves i one past its bound, at 12, so this
            ' value means no row-1 match was found.
            If i = 12 Then
                For i = 0 To 11
                    If ds(2, i + 1) = 1 And txtDS10.Text = Mid$(pla, i + 1, 1) Then ds(2, i + 1) = 0 : Exit For
                Next
            End If
            txtDS10.Text = ""
        Else
            ' A planet rules at most two signs, one slot in ds row 1 and one in row 2. Refuse if
            ' either slot already holds sign 1 or both slots are taken.
            If ds(1, j + 1) = 1 Or ds(2, j + 1) = 1 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS10.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS10.Text = ""
            Else
                txtDS10.Text = Mid$(pla, j + 1, 1)
            End If
        End If
        ' This runs after both branches. After a clear or a refusal the text is empty, so nothing
        ' is stored. After a new entry, sign 1 goes into row 1 if it is free, otherwise into row
        ' 2. For example, ds(1,j+1)=4 and ds(2,j+1)=0 give ds(2,j+1)=1.
        If txtDS10.Text <> Nothing Then
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 1
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works exactly like txtDS10_Click, but for sign 2, using the value 2 in ds rows 1 and 2.
    ''' </summary>
    Private Sub txtDS11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtDS11.Click
        If txtDS11.ReadOnly Then Exit Sub
        If txtDS11.Text <> "" Then
            Dim i As Byte
            For i = 0 To 11
                If ds(1, i + 1) = 2 And txtDS11.Text = Mid$(pla, i + 1, 1) Then ds(1, i + 1) = 0 : Exit For
            Next
            If i = 12 Then
                For i = 0 To 11
                    If ds(2, i + 1) = 2 And txtDS11.Text = Mid$(pla, i + 1, 1) Then ds(2, i + 1) = 0 : Exit For
                Next
            End If
            txtDS11.Text = ""
        Else
            ' The same-sign check comes first, so a column already holding sign 2 gets that
            ' message even when both of its slots are full.
            If ds(1, j + 1) = 2 Or ds(2, j + 1) = 2 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS11.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS11.Text = ""
            Else
                txtDS11.Text = Mid$(pla, j + 1, 1)
            End If
        End If
        If txtDS11.Text <> Nothing Then
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 2
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works exactly like txtDS10_Click, but for sign 3. The planet letter is matched against pla,
    ''' and 3 is written into the first free slot of ds column j+1.
    ''' </summary>
    Private Sub txtDS12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtDS12.Click
        If txtDS12.ReadOnly Then Exit Sub
        If txtDS12.Text <> "" Then
            Dim i As Byte
            For i = 0 To 11
                If ds(1, i + 1) = 3 And txtDS12.Text = Mid$(pla, i + 1, 1) Then ds(1, i + 1) = 0 : Exit For
            Next
            If i = 12 Then
                For i = 0 To 11
                    If ds(2, i + 1) = 3 And txtDS12.Text = Mid$(pla, i + 1, 1) Then ds(2, i + 1) = 0 : Exit For
                Next
            End If
            txtDS12.Text = ""
        Else
            If ds(1, j + 1) = 3 Or ds(2, j + 1) = 3 Then
                MsgBox("Wpisywana planeta jest już władcą tego znaku", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS12.Text = ""
            ElseIf ds(1, j + 1) > 0 And ds(2, j + 1) > 0 Then
                MsgBox("Wpisywana planeta jest już władcą dwóch znaków", MsgBoxStyle.Exclamation, "Definiowanie władztwa planetarnego")
                txtDS12.Text = ""
            Else
                txtDS12.Text = Mid$(pla, j + 1, 1)
            End If
        End If
        If txtDS12.Text <> Nothing Then
            If ds(1, j + 1) = 0 Then
                ds(1, j + 1) = 3
            ElseIf ds(2, j + 1) = 0 Then
                ds(2, j + 1) = 3
            End If
        End If
    End Sub

End Class
