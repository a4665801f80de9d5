' Lets the user pick search criteria (a first body, an aspect, a second target from one of three
' option groups, a date range and a retro flag) and then opens the follow-up form that runs the
' search. Each option's CheckedChanged handler writes its 1-based index into lszu or ld as soon as
' it changes. cmdOK_Click then re-reads every group in the same index order, checks the choices,
' and writes the final values before it hides this form and shows the next. The resize handlers
' lay out controls by scaling entries from the kartaL/T/W/H/F tables by skalaX and skalaY, and
' they skip that while blokuj is True. Background handling is shared between frmSzukanie_Resize
' and VisibleChanged through wejscie and skalaFormy.
Imports ASTROLOG_5._0.Proced
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSzukanie
    Inherits Form
    ''' <summary>
    ''' blokuj starts True and gates every layout loop below. skalaFormy holds the lupka value at
    ''' the last finished layout, so Resize can tell whether the zoom mode changed. wejscie is set
    ''' by VisibleChanged and stops Resize from putting the background image back.
    ''' </summary>
    Private blokuj As Boolean = True, skalaFormy, wejscie As Boolean


    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Each array lists its buttons in index order, so position i in an array is the button
        ' whose handler writes i + 1; the loops below depend on that order.
        Dim planety(), poaspekty(), aspekty(), domy(), znaki() As RadioButton

        planety = New RadioButton() {optPlatra0, optPlatra1, optPlatra2, optPlatra3, optPlatra4, optPlatra5, optPlatra6, optPlatra7, optPlatra8, optPlatra9, optPlatra10, optPlatra11, optPlatra12, optPlatra13, optPlatra14, optPlatra15, optPlatra16, optPlatra17}
        poaspekty = New RadioButton() {optPlarad0, optPlarad1, optPlarad2, optPlarad3, optPlarad4, optPlarad5, optPlarad6, optPlarad7, optPlarad8, optPlarad9, optPlarad10, optPlarad11, optPlarad12, optPlarad13, optPlarad14, optPlarad15, optPlarad16, optPlarad17}
        aspekty = New RadioButton() {optAspekt0, optAspekt1, optAspekt2, optAspekt3, optAspekt4, optAspekt5, optAspekt6, optAspekt7, optASpekt8, optAspekt9, optAspekt10, optAspekt11, optAspekt12, optAspekt13, optAspekt14}
        domy = New RadioButton() {optDom0, optDom1, optDom2, optDom3, optDom4, optDom5, optDom6, optDom7, optDom8, optDom9, optDom10, optDom11}
        znaki = New RadioButton() {optZnak0, optZnak1, optZnak2, optZnak3, optZnak4, optZnak5, optZnak6, optZnak7, optZnak8, optZnak9, optZnak10, optZnak11}

        ' odkryj is cleared on every OK click before any check can return early.
        odkryj = ""
        Dim i As Byte
        ' Takes the first checked button and stores its 1-based index, so optPlatra4 gives kszu =
        ' 5. Indices 12 and 13 are never chosen; if one of them is the checked one, the loop ends
        ' with no match and kszu keeps its earlier value.
        For i = 0 To 17
            If i <> 12 And i <> 13 Then
                If planety(i).Checked Then
                    kszu = i + 1
                    Exit For
                End If
            End If
        Next

        ' For "krysztalyIng" the aspect group is not read and ld is forced to 1; otherwise ld is
        ' the 1-based index of the checked aspect, and it is left unchanged if none is checked.
        If horoskop <> "krysztalyIng" Then
            For i = 0 To 14
                If aspekty(i).Checked Then
                    ld = i + 1
                    Exit For
                End If
            Next
        Else : ld = 1
        End If

        ' CShort(True) is -1 in VB, so the upper bound is 11 + 6 = 17 when aw = "4" and 11
        ' otherwise. The 18-button poaspekty group is scanned only for aw = "4", and the 12-button
        ' groups only for aw = "5". The bound is evaluated once, before the first pass.
        For i = 0 To 11 - 6 * (CShort(aw = "4"))
            If aw = "4" Then
                ' Same rule as the first group: indices 12 and 13 are passed over, and lszu stays
                ' as the option handlers left it if neither group finds a checked button.
                If i <> 12 And i <> 13 Then
                    If poaspekty(i).Checked Then
                        lszu = i + 1
                        Exit For
                    End If
                End If
            End If
            If aw = "5" Then
                If lw = "f" Then
                    If znaki(i).Checked Then
                        lszu = i + 1
                        ' sl gets the start of the chosen 30-wide slot: optZnak3 gives lszu = 4
                        ' and sl = 90. The CheckedChanged handlers set only lszu, so sl is written
                        ' only here.
                        sl = 30 * i
                        Exit For
                    End If
                Else
                    If domy(i).Checked Then
                        lszu = i + 1
                        Exit For
                    End If
                End If
            End If
        Next
        wyliczone = False
        ' And binds tighter than Or, so this reads (lw = "f" And aw = "4") Or horoskop = "aspekty"
        ' Or horoskop = "krysztaly". In those cases both selections index the same list, and
        ' picking the same one twice beeps and keeps the dialog open.
        If lw = "f" And aw = "4" Or horoskop = "aspekty" Or horoskop = "krysztaly" Then
            If kszu = lszu Then
                Beep()
                Exit Sub
            End If
        End If
        ' The 9-character prefix matches both "krysztaly" and "krysztalyIng", so both take the
        ' date-range path.
        If Strings.Left(horoskop, 9) = "krysztaly" Then
            yp = txtDataP.Value
            yk = txtDataK.Value
            ' An inverted range is rejected: the start date is pulled to the end date and the user
            ' has to press OK again. The ValueChanged handlers below normally keep the two dates
            ' in order already.
            If yp > yk Then
                Beep()
                txtDataP.Value = txtDataK.Value
                Exit Sub
            End If
            If yk < yp Then
                Beep()
                txtDataK.Value = txtDataP.Value
                Exit Sub
            End If
            ' y begins at the start of the range; yp and yk stay set for whatever reads them after
            ' this form closes.
            y = yp
            retro = chkRetro.Checked
            Me.Hide()
            frmAstrolog.Hide()
            ' lw "f" (except krysztalyIng) sets wloz and opens frm1; lw "t" or krysztalyIng sets
            ' tabele = 1 and opens frmLeonowe. If lw is neither and horoskop is plain "krysztaly",
            ' no result form opens, but the title is still written.
            If lw = "f" And horoskop <> "krysztalyIng" Then
                wloz = True
                frm1.Show()
            ElseIf lw = "t" Or horoskop = "krysztalyIng" Then
                tabele = 1
                frmLeonowe.Show()
            End If
            wpiszTytuł()
        Else
            ' gFlag, ekon, ebad, retro and partra are all set before frmMiastaDMR is shown, so
            ' they are in place when it opens.
            gFlag = 2
            ekon = 1 : ebad = 1
            retro = chkRetro.Checked
            partra = "konplabis"
            Me.Hide()
            frmAstrolog.Hide()
            frmMiastaDMR.Show()
            wpiszPodtytuł()
        End If
        ' Both branches hide frmAstrolog before opening the next form and show it again here,
        ' after that form is open.
        frmAstrolog.Show()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button becomes checked and when it is cleared, so handlers
    ''' in a group can fire in pairs. For the groups cmdOK_Click scans, the value it reads back from
    ''' Checked on OK is what counts.
    ''' </summary>
    Private Sub optZnak6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak6.CheckedChanged
        lszu = 7
    End Sub

    Private Sub optZnak0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak0.CheckedChanged
        lszu = 1
    End Sub


    Private Sub optZnak1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak1.CheckedChanged
        lszu = 2
    End Sub

    Private Sub optZnak2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak2.CheckedChanged
        lszu = 3
    End Sub

    Private Sub optZnak3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak3.CheckedChanged
        lszu = 4
    End Sub

    Private Sub optZnak4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak4.CheckedChanged
        lszu = 5
    End Sub

    Private Sub optZnak5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak5.CheckedChanged
        lszu = 6
    End Sub

    Private Sub optZnak7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak7.CheckedChanged
        lszu = 8
    End Sub

    Private Sub optZnak8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak8.CheckedChanged
        lszu = 9
    End Sub

    Private Sub optZnak9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak9.CheckedChanged
        lszu = 10
    End Sub

    Private Sub optZnak10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak10.CheckedChanged
        lszu = 11
    End Sub

    Private Sub optZnak11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZnak11.CheckedChanged
        lszu = 12
    End Sub


    ''' <summary>
    ''' The house handlers write the same 1-based lszu values as the sign handlers; cmdOK_Click uses
    ''' lw to decide which of the two groups it reads.
    ''' </summary>
    Private Sub optDom0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom0.CheckedChanged
        lszu = 1
    End Sub

    Private Sub optDom1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom1.CheckedChanged
        lszu = 2
    End Sub

    Private Sub optDom2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom2.CheckedChanged
        lszu = 3
    End Sub

    Private Sub optDom3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom3.CheckedChanged
        lszu = 4
    End Sub

    Private Sub optDom4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom4.CheckedChanged
        lszu = 5
    End Sub

    Private Sub optDom5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom5.CheckedChanged
        lszu = 6
    End Sub

    Private Sub optDom6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom6.CheckedChanged
        lszu = 7
    End Sub

    Private Sub optDom7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom7.CheckedChanged
        lszu = 8
    End Sub

    Private Sub optDom8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom8.CheckedChanged
        lszu = 9
    End Sub

    Private Sub optDom9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom9.CheckedChanged
        lszu = 10
    End Sub

    Private Sub optDom10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom10.CheckedChanged
        lszu = 11
    End Sub

    Private Sub optDom11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDom11.CheckedChanged
        lszu = 12
    End Sub


    ''' <summary>
    ''' Each optPlaradN handler writes N + 1, the same value the poaspekty scan in cmdOK_Click
    ''' produces, and then calls ustaw.
    ''' </summary>
    Private Sub optPlarad1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad1.CheckedChanged
        lszu = 2
        ustaw()
    End Sub

    Private Sub optPlarad2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad2.CheckedChanged
        lszu = 3
        ustaw()
    End Sub

    Private Sub optPlarad3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad3.CheckedChanged
        lszu = 4
        ustaw()
    End Sub

    Private Sub optPlarad4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad4.CheckedChanged
        lszu = 5
        ustaw()
    End Sub

    Private Sub optPlarad5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad5.CheckedChanged
        lszu = 6
        ustaw()
    End Sub

    Private Sub optPlarad6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad6.CheckedChanged
        lszu = 7
        ustaw()
    End Sub

    Private Sub optPlarad7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad7.CheckedChanged
        lszu = 8
        ustaw()
    End Sub

    Private Sub optPlarad8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad8.CheckedChanged
        lszu = 9
        ustaw()
    End Sub

    Private Sub optPlarad9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad9.CheckedChanged
        lszu = 10
        ustaw()
    End Sub

    Private Sub optPlarad10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad10.CheckedChanged
        lszu = 11
        ustaw()
    End Sub

    Private Sub optPlarad11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad11.CheckedChanged
        lszu = 12
        ustaw()
    End Sub

    Private Sub optPlarad15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad15.CheckedChanged
        lszu = 16
        ustaw()
    End Sub

    Private Sub optPlarad16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad16.CheckedChanged
        lszu = 17
        ustaw()
    End Sub

    Private Sub optPlarad14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad14.CheckedChanged
        lszu = 15
        ustaw()
    End Sub

    Private Sub optPlarad17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPlarad17.CheckedChanged
        lszu = 18
        ustaw()
    End Sub


    ''' <summary>
    ''' Each optAspektN handler writes ld = N + 1, matching the aspect scan in cmdOK_Click, and then
    ''' calls ustaw.
    ''' </summary>
    Private Sub optAspekt0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt0.CheckedChanged
        ld = 1
        ustaw()
    End Sub

    Private Sub optAspekt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt1.CheckedChanged
        ld = 2
        ustaw()
    End Sub

    Private Sub optAspekt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt2.CheckedChanged
        ld = 3
        ustaw()
    End Sub

    Private Sub optAspekt3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt3.CheckedChanged
        ld = 4
        ustaw()
    End Sub

    Private Sub optAspekt5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt5.CheckedChanged
        ld = 6
        ustaw()
    End Sub

    Private Sub optAspekt4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt4.CheckedChanged
        ld = 5
        ustaw()
    End Sub

    Private Sub optAspekt6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt6.CheckedChanged
        ld = 7
        ustaw()
    End Sub

    Private Sub optAspekt7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt7.CheckedChanged
        ld = 8
        ustaw()
    End Sub

    Private Sub optAspekt8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optASpekt8.CheckedChanged
        ld = 9
        ustaw()
    End Sub

    Private Sub optAspekt9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt9.CheckedChanged
        ld = 10
        ustaw()
    End Sub

    Private Sub optAspekt10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt10.CheckedChanged
        ld = 11
        ustaw()
    End Sub

    Private Sub optAspek11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt11.CheckedChanged
        ld = 12
        ustaw()
    End Sub

    Private Sub optAspekt12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt12.CheckedChanged
        ld = 13
        ustaw()
    End Sub

    Private Sub optAspekt13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt13.CheckedChanged
        ld = 14
        ustaw()
    End Sub

    Private Sub optAspekt14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAspekt14.CheckedChanged
        ld = 15
        ustaw()
    End Sub

    ''' <summary>
    ''' Keeps start ≤ end: moving the end before the start drags the start with it, e.g. end set to
    ''' an earlier day than start makes both equal. The write raises txtDataP_ValueChanged, but its
    ''' test is then false, so the two handlers do not loop.
    ''' </summary>
    Private Sub txtDataK_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDataK.ValueChanged
        If txtDataK.Value < txtDataP.Value Then txtDataP.Value = txtDataK.Value
    End Sub

    ''' <summary>
    ''' The mirror of the handler above: moving the start past the end pushes the end forward to
    ''' match.
    ''' </summary>
    Private Sub txtDataP_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDataP.ValueChanged
        If txtDataP.Value > txtDataK.Value Then txtDataK.Value = txtDataP.Value
    End Sub

    ''' <summary>
    ''' Each frame's handlers map child i to table row i + offset. Here the four date controls use
    ''' rows 9 to 12. The offsets for all the frames (0–8 frames and buttons, 9–12, 13–30, 31–45,
    ''' 46–57, 58–69, 70–87, 88–89) tile the tables without overlap, so adding a control means
    ''' adding rows and shifting offsets.
    ''' </summary>
    Private Sub fraDaty_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles fraDaty.Resize
        Dim c() As Control = New Control() {lblOd, txtDataP, lblDo, txtDataK}
        Dim i As Short
        If blokuj Then GoTo blok
        For i = 0 To 3
            c(i).Left = CInt(kartaL(i + 9) * skalaX)
            c(i).Top = CInt(kartaT(i + 9) * skalaY)
            c(i).Width = CInt(kartaW(i + 9) * skalaX)
            c(i).Height = CInt(kartaH(i + 9) * skalaY)
            ' A new Font is built with the same name, style and unit, and its size is the table
            ' size times skalaY, so text scales with height only.
            c(i).Font = New System.Drawing.Font(c(i).Font.Name, kartaF(i + 9) * skalaY, c(i).Font.Style, c(i).Font.Unit)
        Next
blok:
    End Sub

    ''' <summary>
    ''' The retro checkbox and its text box use the last two rows, 88 and 89.
    ''' </summary>
    Private Sub fraRetro_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles fraRetro.Resize
        Dim c() As Control = New Control() {chkRetro, txtRetro}
        Dim i As Short
        If blokuj Then GoTo blok
        For i = 0 To 1
            c(i).Left = CInt(kartaL(i + 88) * skalaX)
            c(i).Top = CInt(kartaT(i + 88) * skalaY)
            c(i).Width = CInt(kartaW(i + 88) * skalaX)
            c(i).Height = CInt(kartaH(i + 88) * skalaY)
            c(i).Font = New System.Drawing.Font(c(i).Font.Name, kartaF(i + 88) * skalaY, c(i).Font.Style, c(i).Font.Unit)
        Next
blok:
    End Sub

    ''' <summary>
    ''' The 18 first-body buttons use rows 13 to 30, in the same order as the planety array in
    ''' cmdOK_Click.
    ''' </summary>
    Private Sub fraPlaneta1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles fraPlaneta1.Resize
        Dim c() As Control = New Control() {optPlatra0, optPlatra1, optPlatra2, optPlatra3, optPlatra4, optPlatra5, optPlatra6, optPlatra7, optPlatra8, optPlatra9, optPlatra10, optPlatra11, optPlatra12, optPlatra13, optPlatra14, optPlatra15, optPlatra16, optPlatra17}
        Dim i As Short
        If blokuj Then GoTo blok
        For i = 0 To 17
            c(i).Left = CInt(kartaL(i + 13) * skalaX)
            c(i).Top = CInt(kartaT(i + 13) * skalaY)
            c(i).Width = CInt(kartaW(i + 13) * skalaX)
            c(i).Height = CInt(kartaH(i + 13) * skalaY)
            c(i).Font = New System.Drawing.Font(c(i).Font.Name, kartaF(i + 13) * skalaY, c(i).Font.Style, c(i).Font.Unit)
        Next
blok:
    End Sub

    ''' <summary>
    ''' The 15 aspect buttons use rows 31 to 45.
    ''' </summary>
    Private Sub fraAspekt_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles fraAspekt.Resize
        Dim c() As Control = New Control() {optAspekt0, optAspekt1, optAspekt2, optAspekt3, optAspekt4, optAspekt5, optAspekt6, optAspekt7, optASpekt8, optAspekt9, optAspekt10, optAspekt11, optAspekt12, optAspekt13, optAspekt14}
        Dim i As Short
        If blokuj Then GoTo blok
        For i = 0 To 14
            c(i).Left = CInt(kartaL(i + 31) * skalaX)
            c(i).Top = CInt(kartaT(i + 31) * skalaY)
            c(i).Width = CInt(kartaW(i + 31) * skalaX)
            c(i).Height = CInt(kartaH(i + 31) * skalaY)
            c(i).Font = New System.Drawing.Font(c(i).Font.Name, kartaF(i + 31) * skalaY, c(i).Font.Style, c(i).Font.Unit)
        Next
blok:
    End Sub

    ''' <summary>
    ''' The 12 sign buttons use rows 46 to 57.
    ''' </summary>
    Private Sub fraZodiak_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles fraZodiak.Resize
        Dim c() As Control = New Control() {optZnak0, optZnak1, optZnak2, optZnak3, optZnak4, optZnak5, optZnak6, optZnak7, optZnak8, optZnak9, optZnak10, optZnak11}
        Dim i As Short
        If blokuj Then GoTo blok
        For i = 0 To 11
            c(i).Left = CInt(kartaL(i + 46) * skalaX)
            c(i).Top = CInt(kartaT(i + 46) * skalaY)
            c(i).Width = CInt(kartaW(i + 46) * skalaX)
            c(i).Height = CInt(kartaH(i + 46) * skalaY)
            c(i).Font = New System.Drawing.Font(c(i).Font.Name, kartaF(i + 46) * skalaY, c(i).Font.Style, c(i).Font.Unit)
        Next
blok:
    End Sub

    ''' <summary>
    ''' The 12 house buttons use rows 58 to 69.
    ''' </summary>
    Private Sub fraDom_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles fraDom.Resize
        Dim c() As Control = New Control() {optDom0, optDom1, optDom2, optDom3, optDom4, optDom5, optDom6, optDom7, optDom8, optDom9, optDom10, optDom11}
        Dim i As Short
        If blokuj Then GoTo blok
        For i = 0 To 11
            c(i).Left = CInt(kartaL(i + 58) * skalaX)
            c(i).Top = CInt(kartaT(i + 58) * skalaY)
            c(i).Width = CInt(kartaW(i + 58) * skalaX)
            c(i).Height = CInt(kartaH(i + 58) * skalaY)
            c(i).Font = New System.Drawing.Font(c(i).Font.Name, kartaF(i + 58) * skalaY, c(i).Font.Style, c(i).Font.Unit)
        Next
blok:
    End Sub

    ''' <summary>
    ''' The 18 second-body buttons use rows 70 to 87.
    ''' </summary>
    Private Sub fraPlaneta2_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles fraPlaneta2.Resize
        Dim c() As Control = New Control() {optPlarad0, optPlarad1, optPlarad2, optPlarad3, optPlarad4, optPlarad5, optPlarad6, optPlarad7, optPlarad8, optPlarad9, optPlarad10, optPlarad11, optPlarad12, optPlarad13, optPlarad14, optPlarad15, optPlarad16, optPlarad17}
        Dim i As Short
        If blokuj Then GoTo blok
        For i = 0 To 17
            c(i).Left = CInt(kartaL(i + 70) * skalaX)
            c(i).Top = CInt(kartaT(i + 70) * skalaY)
            c(i).Width = CInt(kartaW(i + 70) * skalaX)
            c(i).Height = CInt(kartaH(i + 70) * skalaY)
            c(i).Font = New System.Drawing.Font(c(i).Font.Name, kartaF(i + 70) * skalaY, c(i).Font.Style, c(i).Font.Unit)
        Next
blok:
    End Sub

    ''' <summary>
    ''' Nine top-level controls match rows 0 to 8 of the layout tables, in this order.
    ''' </summary>
    Private Sub frmSzukanie_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Dim c() As Global.System.Windows.Forms.Control = New Global.System.Windows.Forms.Control() {fraDaty, fraRetro, fraPlaneta1, fraAspekt, fraZodiak, fraDom, fraPlaneta2, cmdAnuluj, cmdOK}
        Dim zasieg As Short
        ' forma is set on every resize; VisibleChanged reads it to decide about the background.
        forma = "Szukanie"
        ' The form is pinned to the top-left corner and sized from frmAstrolog, minus 20 in width
        ' and 43 in height, so its size follows the main window instead of the user.
        Left = 0
        Top = 0
        Width = frmAstrolog.Width - 20
        Height = frmAstrolog.Height - 43
        If lupka Then
            ' With lupka on, the scales are the form size over 990 by 667, e.g. 1485 by 667 gives
            ' skalaX 1.5 and skalaY 1. skalaF takes the smaller of the two, here 1. With lupka off
            ' the layout keeps its table sizes at scale 1.
            skalaX = Width / 990
            skalaY = Height / 667
            If skalaX > skalaY Then
                skalaF = skalaY
            Else : skalaF = skalaX
            End If
        Else
            skalaX = 1
            skalaY = 1
        End If
        ' Runs only while blokuj is True and lupka is on. It makes this an MDI child of
        ' frmAstrolog, hides the main window (opacity 0), starts its Timer1 with wyrazOpa =
        ' "startResize", then calls wczytajSzukanieLocal.
        If blokuj And lupka Then
            Me.MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajSzukanieLocal()
        End If
        ' zmianaRozmiaru is True when the zoom mode differs from the one recorded at the last
        ' finished layout.
        zmianaRozmiaru = lupka <> skalaFormy
        ' Switching into zoom mode while the scale is still exactly 1 only drops the background
        ' image and stops there; no layout is done on this pass.
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            BackgroundImage = Nothing
            Exit Sub
        End If
        ' And binds tighter than Or. A zero scale on either axis quits, so no control gets a zero
        ' size. So does an unchanged zoom mode, which makes repeated resizes with the same lupka
        ' setting do nothing.
        If skalaX = 0 Or skalaY = 0 Or skalaFormy = lupka And Not zmianaRozmiaru Then Exit Sub
        ' A background colour other than RGB(64,64,64) has its image dropped whenever the mode
        ' changes; it is restored further down only for the scale cases tested there.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then
            BackgroundImage = Nothing
        End If
        If Not blokuj Then
            For zasieg = 0 To 8
                c(zasieg).Left = CInt(kartaL(zasieg) * skalaX)
                c(zasieg).Top = CInt(kartaT(zasieg) * skalaY)
                c(zasieg).Width = CInt(kartaW(zasieg) * skalaX)
                c(zasieg).Height = CInt(kartaH(zasieg) * skalaY)
                c(zasieg).Font = New System.Drawing.Font(c(zasieg).Font.Name, kartaF(zasieg) * skalaY, c(zasieg).Font.Style, c(zasieg).Font.Unit)
            Next
        End If
        ' The image is restored only at scale exactly 1 on both axes or above 1 on both, and not
        ' while wejscie is set. A mixed scale such as 1.5 by 0.9 leaves the form with no image.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And Not wejscie Then
            BackgroundImage = My.Resources.niebo
        End If
        ' Only those same two scale cases record the layout as finished. After a mixed-scale pass
        ' zmianaRozmiaru stays True, so the next resize tries again.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If
    End Sub

    ''' <summary>
    ''' Recording lupka on deactivation means a later resize with the same lupka setting exits early
    ''' at the check above.
    ''' </summary>
    Private Sub frmSzukanie_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

    Private Sub frmSzukanie_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        ' Showing the form while forma is "Szukanie" and the colour is not RGB(64,64,64) puts the
        ' image back and clears wejscie. The ElseIf reads (lupka And forma <> "Szukanie" And Not
        ' Visible) Or the colour equals RGB(64,64,64); that clears the image and sets wejscie so
        ' Resize does not restore it.
        If Visible And forma = "Szukanie" And wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            BackgroundImage = My.Resources.niebo
            wejscie = False
        ElseIf lupka And forma <> "Szukanie" And Not Visible Or wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

End Class
