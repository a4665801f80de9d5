' Handles choosing a city from the list and rescaling the message panel. On selection, the record
' number is taken from the bracketed suffix of the combo text and that record is read from file
' miastaNum and decoded by odkodujMiasto. When miastaWczyt is 1, the coordinates and zone table
' fill the text boxes. The time zone sc then depends on how year y compares with the table's start
' year ypocz from znajdzPoczatekTablicy: it comes from TabeleStref, from the user's answer, or is
' set to "m". The results are left in shared fields such as lm, bm, strefazap and tetkazap.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    Private Sub cboMiasta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMiasta.SelectedIndexChanged
        On Error GoTo Err_cboMiasta_Click
        nom = 2
        tetetka = Nothing
        txtStrefa.ReadOnly = True
        If okinfo = 0 Then schowajMiasto()
        'określenie pozycji znaku [ 
        num = Mid(Strings.Right(cboMiasta.Text, 6), 1, 5)
        While Strings.Left(num, 1) <> "["
            num = Strings.Right(num, Len(num) - 1)
        End While
        CurrentRecord = Strings.Right(num, Len(num) - 1)
        FileGet(miastaNum, objM, CurrentRecord)
        Miasta = objM
        ' FileGet record numbers start at 1, so bkod is the zero-based index of the same record.
        bkod = CurrentRecord - 1
        odkodujMiasto()
        If miastaWczyt = 1 Then
            If okinfo = 0 Then
                txtMiasto.Text = Trim(Miasta.miasto)
            Else
                cmdInfo.Visible = True
                cmdInfo.BringToFront()
            End If
            txtDlugStopien.Text = Trim(Miasta.stopnieDlug)
            txtDlugMinuty.Text = Trim(Miasta.minutyDlug)
            txtSzerStopien.Text = Trim(Miasta.stopnieSzer)
            txtSzerMinuty.Text = Trim(Miasta.minutySzer)
            txtTablica.Text = Trim(Miasta.tablica)
            ptw = "Polska"
            tetkamiast = Trim(Miasta.tablica)
            txtTablica.Text = tetkamiast
            tetka = tetkamiast
            znajdzPoczatekTablicy()
            zmiana = "n"
            If y > ypocz Then
                TabeleStref()
                ' The zone is saved here before any GMT override below.
                strefazap = sc
                If chkGMT.Checked = True Then
                    tetetka = "n"
                    sc = "0" ' resetowanie strefy czasowej, gdy wybrano kolejne miasto, aby nie powstał błąd
                Else
                    tetetka = Nothing
                End If
            ElseIf y >= 1884 Then
                result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " & Trim(tetka) & " została wprowadzona dopiero w roku " & ypocz.ToString & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", vbQuestion + vbYesNo, "Określanie strefy czasowej")
                If result = vbYes Then
                    ' The zone is the longitude divided by 15 and rounded; for 21°0', 21/15 + 0.5
                    ' = 1.9, which gives zone 1.
                    sc = Int((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15 + 0.5).ToString
                    tetetka = "t"
                    fraKomunikat.Visible = True
                    lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
                    fraKomunikat.BringToFront()
                Else
                    sc = "0"
                    tetetka = "n"
                    fraKomunikat.Visible = True
                    lblKomunikat.Text = "Przyjęto czas południka zerowego (Greenwich)"
                    fraKomunikat.BringToFront()
                    gmtek = False
                    chkGMT.Checked = gmtek
                End If
                zmiana = "0"
                strefazap = sc
            Else
                sc = "m"
                tetetka = "m"
                zmiana = "0"
                gmtek = False
                chkGMT.Checked = gmtek
            End If

            ' The degrees and minutes become decimal degrees; for 52°30', bm = 52 + 30/60 = 52.5.
            l1m = txtDlugStopien.Value
            l2m = txtDlugMinuty.Value
            lm = l1m + l2m / 60
            b1m = txtSzerStopien.Value
            b2m = txtSzerMinuty.Value
            bm = b1m + b2m / 60
            txtStrefa.Text = sc
            tetkazap = tetka
            okinfo = 0
        End If
        nom = 0
        cmdOK.Focus()
Err_cboMiasta_Click:
    End Sub
    ' bazowe położenie, rozmiar i czcionka lblKomunikat, zapamiętane przy pierwszym Resize
    Dim komBaza As Boolean
    Dim komL As Integer, komT As Integer, komW As Integer, komH As Integer
    Dim komF As Single

    Private Sub fraKomunikat_Resize(sender As Object, e As EventArgs) Handles fraKomunikat.Resize
        ' Every Resize while blokuj is False scales the label and font from their first layout.
        If blokuj = False Then
            ' The baseline is captured only once, so every later resize scales from the first
            ' layout and not from the already scaled values; for skalaX = 1.5, a label first 200
            ' wide becomes 300.
            If Not komBaza Then
                komL = lblKomunikat.Left : komT = lblKomunikat.Top
                komW = lblKomunikat.Width : komH = lblKomunikat.Height : komF = lblKomunikat.Font.Size
                komBaza = True
            End If
            lblKomunikat.Left = komL * skalaX
            lblKomunikat.Top = komT * skalaY
            lblKomunikat.Width = komW * skalaX
            lblKomunikat.Height = komH * skalaY
            lblKomunikat.Font = New Font(lblKomunikat.Font.Name, komF * skalaY, lblKomunikat.Font.Style, lblKomunikat.Font.Unit)
        End If
    End Sub
End Class
