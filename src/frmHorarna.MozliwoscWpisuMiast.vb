' Checks the place details typed on the form and decides which time zone applies, and also carries
' a date/time picker forward when one unit has overflowed. MozliwoscWpisuMiast sets Deklar.Akcept
' to False and focuses the first field that fails. Otherwise it puts the zone into Deklar.sc,
' taken from the zone table, the nearest meridian, Greenwich or the marker "m", and copies it into
' txtStrefa. następny reads Deklar.dataznak to find the overflowing unit, carries it up through
' the Data and Czas pickers, and stops at 31 December with a beep. Both routines share their state
' through Deklar fields.
Imports System.Convert
Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only ever set to False here, then copied into chkGMT, so choosing Greenwich or an undefined
    ''' zone clears the GMT checkbox.
    ''' </summary>
    Dim gmtek As Boolean
    ''' <summary>
    ''' Holds the Yes/No answer of the zone prompt.
    ''' </summary>
    Dim result As Integer
    ''' <summary>
    ''' The checks run in order and the first failing one alone shows a message, so one call reports
    ''' at most one problem; Akcept stays True only if nothing failed.
    ''' </summary>
    Private Sub MozliwoscWpisuMiast()
        Deklar.Akcept = True 'poczatkowo przyjmuje, ze dane mozna przyjac - tzn. bedzie wykonywany program, chyba, ze sie okaze, ze dane sa niepełne
        ' "Projekt" leaves at once with Akcept True, skipping every check and leaving txtStrefa
        ' untouched.
        If Deklar.nieradixc = "Projekt" Then Exit Sub
        ' In VB an empty string compares equal to Nothing, so blank boxes are caught by these
        ' tests.
        If txtMiasto.Text = Nothing Then
            Deklar.Akcept = False
            MsgBox("Uzupełnij nazwę miejscowości", MsgBoxStyle.Exclamation, "Wprowadzanie nazwy miejscowości")
            txtMiasto.ReadOnly = False
            txtMiasto.Focus()
        ElseIf txtPanstwo.Text = Nothing Then
            Deklar.Akcept = False
            MsgBox("Uzupełnij nazwę państwa", MsgBoxStyle.Exclamation, "Wprowadzanie nazwy państwa")
            txtPanstwo.ReadOnly = False
            txtPanstwo.Focus()
        ElseIf txtDlugStopien.Text = Nothing Or txtDlugMinuty.Text = Nothing Or txtWE.Text = Nothing Or txtSzerStopien.Text = Nothing Or txtSzerMinuty.Text = Nothing Or txtNS.Text = Nothing Then
            Deklar.Akcept = False
            MsgBox("Uzupełnij współrzędne miejscowości", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych miejscowości")
            ' Focus goes to the first empty box in the order longitude degrees, minutes, W/E,
            ' latitude degrees, minutes, N/S.
            If txtDlugStopien.Text = Nothing Then
                txtDlugStopien.ReadOnly = False
                txtDlugStopien.Focus()
            ElseIf txtDlugMinuty.Text = Nothing Then
                txtDlugMinuty.ReadOnly = False
                txtDlugMinuty.Focus()
            ElseIf txtWE.Text = Nothing Then
                txtWE.ReadOnly = False
                txtWE.Focus()
            ElseIf txtSzerStopien.Text = Nothing Then
                txtSzerStopien.ReadOnly = False
                txtSzerStopien.Focus()
            ElseIf txtSzerMinuty.Text = Nothing Then
                txtSzerMinuty.ReadOnly = False
                txtSzerMinuty.Focus()
            ElseIf txtNS.Text = Nothing Then
                txtNS.ReadOnly = False
                txtNS.Focus()
            End If
        ElseIf txtStrefa.Text = Nothing And Deklar.nieradixc <> "Kontakt" Then
            Deklar.Akcept = False
            MsgBox("Uzupełnij strefę czasową", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            txtStrefa.ReadOnly = False
            txtStrefa.Focus()
        ElseIf Deklar.mpol = "p" Then
            ' Runs before Deklar.y is compared with Deklar.ypocz below.
            Call znajdzPoczatekTablicy()
            ' A rejected value is also cleared, so the box is empty when the user returns to it.
            If txtDlugStopien.Value > 27 Or txtDlugStopien.Value < 14 Then
                Deklar.Akcept = False
                MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugStopien.ReadOnly = False
                txtDlugStopien.Text = ""
                txtDlugStopien.Focus()
            ElseIf txtSzerStopien.Value > 55 Or txtSzerStopien.Value < 48 Then
                Deklar.Akcept = False
                MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerStopien.ReadOnly = False
                txtSzerStopien.Text = ""
                txtSzerStopien.Focus()
            ElseIf Deklar.y >= Deklar.ypocz Then
                Call TabeleStref()
                Deklar.strefazap = Deklar.sc
                ' A ticked GMT box or an empty table result both fall back to zone "0" with
                ' tetetka "n".
                If chkGMT.Checked Or Deklar.sc = Nothing Then
                    Deklar.tetetka = "n"
                    Deklar.sc = "0"
                End If
            Else
                ' Between 1884 and the table start the user picks the nearest meridian or
                ' Greenwich. Years up to 1884 get the marker "m" instead.
                If Deklar.y > 1884 Then
                    result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " + Trim(Deklar.tetka) + " została wprowadzona dopiero w roku " + Deklar.ypocz.ToString + vbCrLf + "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Określanie strefy czasowej")
                    If result = vbYes Then
                        ' Rounds the longitude in hours to the nearest whole zone. Example: 21°30'
                        ' gives 21.5/15 = 1.433, plus 0.5 is 1.933, and Int gives "1".
                        Deklar.sc = Int(ToDouble((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15) + 0.5).ToString
                        Deklar.tetetka = "t"
                        fraKomunikat.Visible = True
                        lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
                        fraKomunikat.BringToFront()
                    Else
                        Deklar.sc = "0"
                        Deklar.tetetka = "n"
                        fraKomunikat.Visible = True
                        lblKomunikat.Text = "Przyjęto czas południka zerowego (Greenwich)"
                        fraKomunikat.BringToFront()
                        gmtek = False
                        chkGMT.Checked = gmtek
                    End If
                    ' Both answers reset zmiana to "0" and record the chosen zone in strefazap.
                    Deklar.zmiana = "0"
                    Deklar.strefazap = Deklar.sc
                Else
                    ' For 1884 or earlier, sc, tetetka and tetkazap all become "m", so txtStrefa
                    ' will show "m".
                    Deklar.sc = "m"
                    Deklar.tetetka = "m"
                    Deklar.tetkazap = "m"
                    Deklar.zmiana = "0"
                    gmtek = False
                    chkGMT.Checked = gmtek
                End If
            End If
        ElseIf Deklar.mpol = "z" Then
            Call znajdzPoczatekTablicy()
            If txtDlugStopien.Value = 180 And txtDlugMinuty.Value > 0 Then
                Deklar.Akcept = False
                MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugStopien.ReadOnly = False
                txtDlugStopien.Text = ""
                txtDlugStopien.Focus()
            ElseIf txtSzerStopien.Value = 90 And txtSzerMinuty.Value > 0 Then
                Deklar.Akcept = False
                MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerStopien.ReadOnly = False
                txtSzerStopien.Text = ""
                txtSzerStopien.Focus()
            ElseIf Deklar.y >= Deklar.ypocz Then
                Call TabeleStref()
                Deklar.strefazap = Deklar.sc
                If chkGMT.Checked Or Deklar.sc = Nothing Then
                    Deklar.tetetka = "n"
                    Deklar.sc = "0"
                End If
            Else
                If Deklar.y > 1884 Then
                    result = MsgBox("Strefa czasowa jest nieokreślona, gdyż strefy czasowe wprowadzono w roku 1884, a tablica stref " + Trim(Deklar.tetka) + " została wprowadzona dopiero w roku " + Deklar.ypocz.ToString + vbCrLf + "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Określanie strefy czasowej")
                    If result = vbYes Then
                        Deklar.sc = Int(ToDouble((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15) + 0.5).ToString
                        Deklar.tetetka = "t"
                        fraKomunikat.Visible = True
                        lblKomunikat.Text = "Przyjęto czas strefowy najbliższego południka"
                        fraKomunikat.BringToFront()
                    Else
                        Deklar.sc = "0"
                        Deklar.tetetka = "n"
                        fraKomunikat.Visible = True
                        lblKomunikat.Text = "Przyjęto czas południka zerowego (Greenwich)"
                        fraKomunikat.BringToFront()
                        gmtek = False
                        chkGMT.Checked = gmtek
                    End If
                    Deklar.zmiana = "0"
                    Deklar.strefazap = Deklar.sc
                Else
                    Deklar.sc = "m"
                    Deklar.tetetka = "m"
                    Deklar.tetkazap = "m"
                    Deklar.zmiana = "0"
                    gmtek = False
                    chkGMT.Checked = gmtek
                End If
            End If
        End If
        ' Reached on every path except the "Projekt" exit, including after a failed check, so
        ' txtStrefa always shows whatever Deklar.sc holds at that moment.
        txtStrefa.Text = Deklar.sc
    End Sub
    ''' <summary>
    ''' Each branch handles one unit named by Deklar.dataznak, clears the flag and exits, so at most
    ''' one carry happens per call. The year is always re-read from characters 18–21 of Deklar.copy.
    ''' </summary>
    Private Sub następny()
        Dim i As Integer
        'Kombinacje : data - dzień, godzina,minuta,sekunda 
        If Deklar.dataznak = "m" And Deklar.m = 12 Then
            Deklar.dataznak = ""
            Deklar.y = Mid(Deklar.copy, 18, 4)
            Deklar.m = 12
            i = Deklar.m
            Beep()
            Data.Value = New Date(Deklar.y, i, Deklar.d)
            Exit Sub
        End If
        ' This branch runs for any day value. Only when d has reached Deklar.wd (compared after
        ' verdat) does the date move. Example: 31 May with wd 31 becomes 1 June.
        If Deklar.dataznak = "d" Then
            Deklar.dataznak = ""
            Deklar.y = Mid(Deklar.copy, 18, 4)
            Deklar.m = Data.Value.Month
            Call verdat()
            If Deklar.d >= Deklar.wd Then
                Deklar.d = 1
                If Deklar.m < 12 Then
                    Deklar.m = Deklar.m + 1
                Else
                    ' On the last day of December the day stays 31 instead of rolling into the
                    ' next year.
                    Deklar.d = 31
                    Beep()
                End If
                Data.Value = New Date(Deklar.y, Deklar.m, Deklar.d)
            End If
            Exit Sub
        End If
        ' Hour 23 rolls to 0 on the next day. The seconds of Czas are set to 0. On 31 December the
        ' hour stays 23.
        If Deklar.dataznak = "g" And Deklar.g = 23 Then
            Deklar.dataznak = ""
            Deklar.d = Data.Value.Day
            Deklar.m = Data.Value.Month
            Deklar.y = Mid(Deklar.copy, 18, 4)
            Call verdat()
            Deklar.g = 0
            If Deklar.d < Deklar.wd Then
                Deklar.d = Deklar.d + 1
            Else
                If Deklar.m < 12 Then
                    Deklar.d = 1
                    Deklar.m = Deklar.m + 1
                Else
                    Deklar.g = 23
                    Beep()
                End If
            End If
            Data.Value = New Date(Deklar.y, Deklar.m, Deklar.d)
            Czas.Value = New Date(Deklar.y, Deklar.m, Deklar.d, Deklar.g, Deklar.f, 0)
            Exit Sub
        End If
        ' Minute 59 becomes 0 and the hour goes up by one, for example 14:59 to 15:00. At hour 23
        ' the carry reaches the day, and on 31 December the time stays 23:59.
        If Deklar.dataznak = "f" And Deklar.f = 59 Then
            Deklar.dataznak = ""
            Deklar.g = Czas.Value.Hour
            Deklar.d = Data.Value.Day
            Deklar.m = Data.Value.Month
            Deklar.y = Mid(Deklar.copy, 18, 4)
            Deklar.f = 0
            If Deklar.g < 23 Then
                Deklar.g = Deklar.g + 1
            Else
                Deklar.g = 0
                Call verdat()
                If Deklar.d < Deklar.wd Then
                    Deklar.d = Deklar.d + 1
                Else
                    If Deklar.m < 12 Then
                        Deklar.d = 1
                        Deklar.m = Deklar.m + 1
                    Else
                        Deklar.g = 23
                        Deklar.f = 59
                        Beep()
                    End If
                End If
            End If
            Data.Value = New Date(Deklar.y, Deklar.m, Deklar.d)
            ' Keeps the current Deklar.skd as the seconds, unlike the hour branch, which sets them
            ' to zero.
            Czas.Value = New Date(Deklar.y, Deklar.m, Deklar.d, Deklar.g, Deklar.f, Deklar.skd)
            Exit Sub
        End If
        ' Second 59 becomes 0 and the carry runs through minute, hour, day and month. Example:
        ' 10:59:59 becomes 11:00:00. On 31 December 23:59:59 the second is 0 and the time is
        ' 23:59, with a beep.
        If Deklar.dataznak = "s" And Deklar.skd = 59 Then
            Deklar.dataznak = ""
            Deklar.f = Czas.Value.Minute
            Deklar.g = Czas.Value.Hour
            Deklar.d = Data.Value.Day
            Deklar.m = Data.Value.Month
            Deklar.y = Mid(Deklar.copy, 18, 4)
            Deklar.skd = 0
            If Deklar.f < 59 Then
                Deklar.f = Deklar.f + 1
            Else
                If Deklar.g < 23 Then
                    Deklar.f = 0
                    Deklar.g = Deklar.g + 1
                Else
                    Deklar.f = 0
                    Deklar.g = 0
                    Call verdat()
                    If Deklar.d < Deklar.wd Then
                        Deklar.d = Deklar.d + 1
                    Else
                        If Deklar.m < 12 Then
                            Deklar.d = 1
                            Deklar.m = Deklar.m + 1
                        Else
                            Deklar.g = 23
                            Deklar.f = 59
                            Beep()
                        End If
                    End If
                End If
            End If
            Data.Value = New Date(Deklar.y, Deklar.m, Deklar.d)
            Czas.Value = New Date(Deklar.y, Deklar.m, Deklar.d, Deklar.g, Deklar.f, Deklar.skd)
        End If
    End Sub
End Class
