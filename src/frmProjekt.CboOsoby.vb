' Handles the person-data part of the form: moving between the name, place and date boxes from the
' keyboard, switching the thematic list file, and loading a chosen person record into the form.
' Choosing a list in cboSpisy reuses or allocates the file number in Deklar.BazaNum, reopens that
' list's .dat file as 270-byte random records, writes the list name to Spisy.txt and calls
' OkreślZmianę. Choosing an entry in cboOsoby takes the record number from the entry text, reads
' it with FileGet and fills the name, date, place, body and house fields. For each filled body or
' house, pozytabelkowe sets Deklar.k, which gives the zzod letter and the da or de value. All
' shared state lives in Deklar, and FileGet needs BazaNum already opened by the list selection.
Option Strict Off
Option Explicit On
Partial Friend Class frmProjekt
    Inherits System.Windows.Forms.Form

    'Zdarzenie przy naciśnięciu klawisza w okienku txtMiejscowosc
    Private Sub txtMiejscowosc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMiejscowosc.KeyPress
        ' Asc gives the key code: 13 is Enter and 8 is Backspace, the only two codes tested here.
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        ' Enter always moves on to txtDzien. Once the box already holds 24 characters, every key
        ' except Backspace is refused, so the text can still be shortened. Example: with 24
        ' letters, typing "a" shows the message, drops the key and moves focus.
        If KeyAscii = 13 Or (Len(txtMiejscowosc.Text) = 24 And KeyAscii <> 8) Then
            ' The warning is only for the length limit; a plain Enter moves on silently.
            If KeyAscii <> 13 Then
                MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanej miejscowości")
            End If
            ' Zeroing the code marks the key to be swallowed by the two steps below.
            KeyAscii = 0
            txtDzien.Focus()
        End If

        ' Writing back Chr(0) and setting Handled stops the Enter or the 25th character from
        ' reaching the text box.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    'Zdarzenie przy opuszczeniu pola w okienku txtMiejscowosc
    Private Sub txtMiejscowosc_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMiejscowosc.Leave
        ' An empty box leaves the earlier Deklar.mt in place and keeps focus where it is;
        ' otherwise the trimmed text is stored.
        If txtMiejscowosc.Text <> "" Then
            Deklar.mt = Trim(txtMiejscowosc.Text)
            txtDzien.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Focus moves on to the place box only when a name has been typed; an empty name is stored
    ''' nowhere here.
    ''' </summary>
    Private Sub txtImieNazwisko_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtImieNazwisko.Leave
        If txtImieNazwisko.Text <> "" Then
            txtMiejscowosc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Switches the active list: closes or allocates the data file number, opens the new list's
    ''' file, records the list name, resets the person combo and hands over to OkreślZmianę.
    ''' </summary>
    Private Sub cboSpisy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSpisy.SelectedIndexChanged
        Deklar.wyraz = cboSpisy.Text
        ' Acts only when the chosen name differs from spistemat(0). Because spistemat(0) is
        ' updated first, setting cboSpisy.Text further down does not redo this work if the event
        ' fires again.
        If Deklar.wyraz <> Deklar.spistemat(0) Then
            Deklar.spistemat(0) = Deklar.wyraz
            ' A positive BazaNum means a number is already in use, so it is closed and reused;
            ' only the first time is a fresh number taken from FreeFile.
            If Deklar.BazaNum > 0 Then
                FileClose(Deklar.BazaNum)
            Else
                Deklar.BazaNum = FreeFile()
            End If
            ' bazadat holds the same path that FileOpen builds on the next statement: the osoby
            ' folder under the startup path plus the list name and ".dat".
            Deklar.bazadat = Application.StartupPath & "\osoby\" & Deklar.spistemat(0) & ".dat"
            ' The record length of 270 bytes must match the size of Deklar.objO. FileGet reads
            ' fixed records of this length, so any other size misaligns every field.
            FileOpen(Deklar.BazaNum, Application.StartupPath & "\osoby\" & Deklar.spistemat(0) & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            Deklar.osobyWczyt = 0 '= zerowanie używane do komunikatu o ponownym wczytaniu daty w tablicy
            Deklar.matka = "projekt" 'wejście na obsługę automatycznego powrotu do ledów przegladania
            ' The person combo is emptied and shows a caption naming the new list instead of an
            ' entry.
            cboOsoby.Items.Clear()
            cboOsoby.Text = " alfabetyczny spis danych horoskopowych - spis " & Deklar.spistemat(0)
            ' Output mode truncates Spisy.txt, so the file afterwards holds only the current list
            ' name. The relative name resolves against the current directory, not StartupPath.
            Deklar.spisynum = FreeFile()
            FileOpen(Deklar.spisynum, "Spisy.txt", OpenMode.Output)
            PrintLine(Deklar.spisynum, Deklar.spistemat(0))
            FileClose(Deklar.spisynum)
            cboSpisy.Text = Deklar.spistemat(0)
            ' bazaWczyt(5) is cleared before OkreślZmianę runs.
            Deklar.bazaWczyt(5) = 0
            OkreślZmianę()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the person combo runs the same loading as choosing an entry, then the key is
    ''' swallowed.
    ''' </summary>
    Private Sub cboOsoby_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboOsoby.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboOsoby_SelectedIndexChanged(cboOsoby, New System.EventArgs)
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the person whose record number ends the chosen entry text. It fills the boxes, the
    ''' five optional body check boxes, the da and de arrays, and the house fields.
    ''' </summary>
    Private Sub cboOsoby_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOsoby.SelectedIndexChanged

        ' Entries are expected to end in "[number]" plus one more character. Example: "Jan [123]"
        ' gives Right 7 = "n [123]", and Mid 1..6 = "n [123".
        num = Mid(Strings.Right(cboOsoby.Text, 7), 1, 6)
        ' A blank number or an entry starting with "." marks a damaged list. The user is asked to
        ' run the check-and-correct option, and nothing is loaded.
        If Trim(num) = Nothing Or Strings.Left(Trim(cboOsoby.Text), 1) = "." Then
            MsgBox("Spis " & Deklar.spistemat(0) & " wymaga sprawdzenia i korekty" & vbCrLf & "Uruchom opcję menu Sprawdzenie i korekta spisów", MsgBoxStyle.Exclamation, "Błąd pliku spisu tematycznego")
            Exit Sub
        End If
        ' Characters are dropped from the left until num starts with "["; "n [123" becomes "[123".
        GoTo fskocz
fszukaj:
        num = Strings.Right(num, Len(num) - 1)
fskocz:
        If Strings.Left(num, 1) <> "[" Then GoTo fszukaj
        ' Val reads the digits after "[" and stops at the first non-digit, so "[123" gives record
        ' 123. CShort limits the record number to the Short range.
        Deklar.CurrentRecord = CShort(Val(Strings.Right(num, Len(num) - 1)))
        ' All five optional bodies start checked; each box is cleared below only when that body's
        ' field in the record is blank.
        lblPlaneta9.Checked = True
        lblPlaneta10.Checked = True
        lblPlaneta11.Checked = True
        lblPlaneta6.Checked = True
        lblPlaneta12.Checked = True
        'Odnotowuje wybrana z listy pozycje rekordu
        FileGet(Deklar.BazaNum, Deklar.objO, Deklar.CurrentRecord)
        ' Osoby keeps the record just read, and every field below is taken from it.
        Deklar.Osoby = Deklar.objO

        'z odnotowanego rekordu wydziela kolejno wymaganą pozycje
        txtImieNazwisko.Text = Trim(Deklar.Osoby.imie) & " " & Trim(Deklar.Osoby.nazwisko)
        txtDzien.Text = Trim(Deklar.Osoby.dzienur)
        txtMiesiac.Text = Trim(Deklar.Osoby.miesiacur)
        txtRok.Text = Trim(Deklar.Osoby.rokur)
        txtGodzina.Text = Trim(Deklar.Osoby.godzinaur)
        txtMinuty.Text = Trim(Deklar.Osoby.minutyur)
        txtSekundy.Text = Trim(Deklar.Osoby.sekundyur)
        txtMiejscowosc.Text = Trim(Deklar.Osoby.miasto)

        'z odnotowanego rekordu wydziela kolejno wymaganą pozycje
        Deklar.wyraz = Deklar.Osoby.slonce
        ' pozytabelkowe works on Deklar.wyraz and leaves its result in Deklar.k. k picks one
        ' letter of zzod, and da gets 30*(k-1); for example k=3 gives 60.
        pozytabelkowe()
        ' The field shows characters 1-2 and 4-5 as two values, and character 3 is skipped.
        lst128s.Text = Strings.Left(Deklar.wyraz, 2)
        lst128m.Text = Mid(Deklar.wyraz, 4, 2)
        ' A blank field clears only the letter box; da(1) keeps whatever it held before, possibly
        ' from the previous person.
        If Trim(Deklar.wyraz) = "" Then
            lst128z.Text = ""
        Else
            lst128z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(1) = CShort((30 * (Deklar.k - 1)))
        End If

        Deklar.wyraz = Deklar.Osoby.ksiezyc
        pozytabelkowe()
        lst129s.Text = Strings.Left(Deklar.wyraz, 2)
        lst129m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst129z.Text = ""
        Else
            lst129z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(2) = CShort((30 * (Deklar.k - 1)))
        End If

        Deklar.wyraz = Deklar.Osoby.merkury
        pozytabelkowe()
        lst130s.Text = Strings.Left(Deklar.wyraz, 2)
        lst130m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst130z.Text = ""
        Else
            lst130z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(3) = CShort((30 * (Deklar.k - 1)))
        End If

        Deklar.wyraz = Deklar.Osoby.wenus
        pozytabelkowe()
        lst131s.Text = Strings.Left(Deklar.wyraz, 2)
        lst131m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst131z.Text = ""
        Else
            lst131z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(4) = CShort((30 * (Deklar.k - 1)))
        End If

        Deklar.wyraz = Deklar.Osoby.mars
        pozytabelkowe()
        lst132s.Text = Strings.Left(Deklar.wyraz, 2)
        lst132m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst132z.Text = ""
        Else
            lst132z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(5) = CShort((30 * (Deklar.k - 1)))
        End If

        Deklar.wyraz = Deklar.Osoby.jowisz
        pozytabelkowe()
        lst133s.Text = Strings.Left(Deklar.wyraz, 2)
        lst133m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst133z.Text = ""
        Else
            lst133z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            ' da is not filled in field order: Jupiter goes to 7, Saturn to 8, Uranus to 9,
            ' Neptune to 10, Pluto to 11, Ceres to 6 and Eris to 12.
            da(7) = CShort((30 * (Deklar.k - 1)))
        End If

        Deklar.wyraz = Deklar.Osoby.saturn
        pozytabelkowe()
        lst134s.Text = Strings.Left(Deklar.wyraz, 2)
        lst134m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst134z.Text = ""
        Else
            lst134z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(8) = CShort((30 * (Deklar.k - 1)))
        End If

        Deklar.wyraz = Deklar.Osoby.uran
        pozytabelkowe()
        lst135s.Text = Strings.Left(Deklar.wyraz, 2)
        lst135m.Text = Mid(Deklar.wyraz, 4, 2)
        ' A blank Uranus unchecks its box, writes 1000 to s(9) and sets ir=1 and ip=8 whatever ip
        ' was before.
        If Trim(Deklar.wyraz) = "" Then
            lst135z.Text = ""
            lblPlaneta9.Checked = False
            Deklar.ir = 1
            Deklar.ip = 8
            Deklar.s(9) = 1000
        Else
            lst135z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(9) = CShort((30 * (Deklar.k - 1)))
            lblPlaneta9.Checked = True
        End If

        Deklar.wyraz = Deklar.Osoby.neptun
        pozytabelkowe()
        lst136s.Text = Strings.Left(Deklar.wyraz, 2)
        lst136m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst136z.Text = ""
            lblPlaneta10.Checked = False
            Deklar.s(10) = 1000
            ' The later blank bodies set ir and ip only while ip is still 0. ip is not reset in
            ' this method, so a value left from an earlier load also blocks them. Example: Uranus
            ' present, Neptune blank and ip 0 gives ip=9.
            If Deklar.ip = 0 Then
                Deklar.ir = 1
                Deklar.ip = 9
            End If
        Else
            lst136z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(10) = CShort((30 * (Deklar.k - 1)))
            lblPlaneta10.Checked = True
        End If

        Deklar.wyraz = Deklar.Osoby.pluton
        pozytabelkowe()
        lst137s.Text = Strings.Left(Deklar.wyraz, 2)
        lst137m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst137z.Text = ""
            lblPlaneta11.Checked = False
            Deklar.s(11) = 1000
            If Deklar.ip = 0 Then
                Deklar.ir = 1
                Deklar.ip = 10
            End If
        Else
            lst137z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(11) = CShort((30 * (Deklar.k - 1)))
            lblPlaneta11.Checked = True
        End If

        '-----ceres
        Deklar.wyraz = Deklar.Osoby.ceres
        pozytabelkowe()
        lst171s.Text = Strings.Left(Deklar.wyraz, 2)
        lst171m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst171z.Text = ""
            ' As for the other optional bodies, a blank Ceres writes 1000 to its s slot (s(6)) and
            ' clears its check box.
            Deklar.s(6) = 1000
            lblPlaneta6.Checked = False
            If Deklar.ip = 0 Then
                Deklar.ir = 1
                Deklar.ip = 11
            End If
        Else
            lst171z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(6) = CShort((30 * (Deklar.k - 1)))
            lblPlaneta6.Checked = True
        End If
        '-----eris
        Deklar.wyraz = Deklar.Osoby.eris
        pozytabelkowe()
        lst172s.Text = Strings.Left(Deklar.wyraz, 2)
        lst172m.Text = Mid(Deklar.wyraz, 4, 2)
        If Trim(Deklar.wyraz) = "" Then
            lst172z.Text = ""
            lblPlaneta12.Checked = False
            Deklar.s(12) = 1000
            If Deklar.ip = 0 Then
                Deklar.ir = 1
                Deklar.ip = 12
            End If
        Else
            lst172z.Text = (Mid(Deklar.zzod, Deklar.k, 1))
            da(12) = CShort((30 * (Deklar.k - 1)))
            lblPlaneta12.Checked = True
        End If

        ' Any sysdom other than "B" means houses are present: chkDomy is ticked and bezdom becomes
        ' "n".
        If Deklar.Osoby.sysdom <> "B" Then
            chkDomy.Checked = True
            Deklar.bezdom = "n"
            ' Only six cusps are stored. Each filled one also fills the house six places on, with
            ' the same two values and the zzod letter six positions away.
            Deklar.wyraz = Deklar.Osoby.dom1
            pozytabelkowe()
            lst1s.Text = Strings.Left(Deklar.wyraz, 2)
            lst7s.Text = Strings.Left(Deklar.wyraz, 2)
            lst1m.Text = Mid(Deklar.wyraz, 4, 2)
            lst7m.Text = Mid(Deklar.wyraz, 4, 2)
            If Trim(Deklar.wyraz) = "" Then
                lst1z.Text = ""
                lst7z.Text = ""
            Else
                lst1z.Text = Mid(Deklar.zzod, Deklar.k, 1)
                de(1) = CShort((30 * (Deklar.k - 1)))
                ' For k below 7 the opposite position is k+6, otherwise k-6. Example: k=4 gives
                ' position 10 and de(7)=270; k=9 gives position 3 and de(7)=60.
                If Deklar.k < 7 Then
                    lst7z.Text = Mid(Deklar.zzod, Deklar.k + 6, 1)
                    de(7) = CShort((30 * (Deklar.k + 5)))
                Else
                    lst7z.Text = Mid(Deklar.zzod, Deklar.k - 6, 1)
                    de(7) = CShort((30 * (Deklar.k - 7)))
                End If
            End If
            Deklar.wyraz = Deklar.Osoby.dom2
            pozytabelkowe()
            lst2s.Text = Strings.Left(Deklar.wyraz, 2)
            lst8s.Text = Strings.Left(Deklar.wyraz, 2)
            lst2m.Text = Mid(Deklar.wyraz, 4, 2)
            lst8m.Text = Mid(Deklar.wyraz, 4, 2)
            If Trim(Deklar.wyraz) = "" Then
                lst2z.Text = ""
                lst8z.Text = ""
            Else
                lst2z.Text = Mid(Deklar.zzod, Deklar.k, 1)
                de(2) = CShort((30 * (Deklar.k - 1)))
                If Deklar.k < 7 Then
                    lst8z.Text = Mid(Deklar.zzod, Deklar.k + 6, 1)
                    de(8) = CShort((30 * (Deklar.k + 5)))
                Else
                    lst8z.Text = Mid(Deklar.zzod, Deklar.k - 6, 1)
                    de(8) = CShort((30 * (Deklar.k - 7)))
                End If
            End If
            Deklar.wyraz = Deklar.Osoby.dom3
            pozytabelkowe()
            lst3s.Text = Strings.Left(Deklar.wyraz, 2)
            lst9s.Text = Strings.Left(Deklar.wyraz, 2)
            lst3m.Text = Mid(Deklar.wyraz, 4, 2)
            lst9m.Text = Mid(Deklar.wyraz, 4, 2)
            If Trim(Deklar.wyraz) = "" Then
                lst3z.Text = ""
                lst9z.Text = ""
            Else
                lst3z.Text = Mid(Deklar.zzod, Deklar.k, 1)
                de(3) = CShort((30 * (Deklar.k - 1)))
                If Deklar.k < 7 Then
                    lst9z.Text = Mid(Deklar.zzod, Deklar.k + 6, 1)
                    de(9) = CShort((30 * (Deklar.k + 5)))
                Else
                    lst9z.Text = Mid(Deklar.zzod, Deklar.k - 6, 1)
                    de(9) = CShort((30 * (Deklar.k - 7)))
                End If
            End If
            Deklar.wyraz = Deklar.Osoby.dom4
            pozytabelkowe()
            lst4s.Text = Strings.Left(Deklar.wyraz, 2)
            lst10s.Text = Strings.Left(Deklar.wyraz, 2)
            lst4m.Text = Mid(Deklar.wyraz, 4, 2)
            lst10m.Text = Mid(Deklar.wyraz, 4, 2)
            If Trim(Deklar.wyraz) = "" Then
                lst4z.Text = ""
                lst10z.Text = ""
            Else
                lst4z.Text = Mid(Deklar.zzod, Deklar.k, 1)
                de(4) = CShort((30 * (Deklar.k - 1)))
                If Deklar.k < 7 Then
                    lst10z.Text = Mid(Deklar.zzod, Deklar.k + 6, 1)
                    de(10) = CShort((30 * (Deklar.k + 5)))
                Else
                    lst10z.Text = Mid(Deklar.zzod, Deklar.k - 6, 1)
                    de(10) = CShort((30 * (Deklar.k - 7)))
                End If
            End If
            Deklar.wyraz = Deklar.Osoby.dom5
            pozytabelkowe()
            lst5s.Text = Strings.Left(Deklar.wyraz, 2)
            lst11s.Text = Strings.Left(Deklar.wyraz, 2)
            lst5m.Text = Mid(Deklar.wyraz, 4, 2)
            lst11m.Text = Mid(Deklar.wyraz, 4, 2)
            If Trim(Deklar.wyraz) = "" Then
                lst5z.Text = ""
                lst11z.Text = ""
            Else
                lst5z.Text = Mid(Deklar.zzod, Deklar.k, 1)
                de(5) = CShort((30 * (Deklar.k - 1)))
                If Deklar.k < 7 Then
                    lst11z.Text = Mid(Deklar.zzod, Deklar.k + 6, 1)
                    de(11) = CShort((30 * (Deklar.k + 5)))
                Else
                    lst11z.Text = Mid(Deklar.zzod, Deklar.k - 6, 1)
                    de(11) = CShort((30 * (Deklar.k - 7)))
                End If
            End If
            Deklar.wyraz = Deklar.Osoby.dom6
            pozytabelkowe()
            lst6s.Text = Strings.Left(Deklar.wyraz, 2)
            lst12s.Text = Strings.Left(Deklar.wyraz, 2)
            lst6m.Text = Mid(Deklar.wyraz, 4, 2)
            lst12m.Text = Mid(Deklar.wyraz, 4, 2)
            If Trim(Deklar.wyraz) = "" Then
                lst6z.Text = ""
                lst12z.Text = ""
            Else
                lst6z.Text = Mid(Deklar.zzod, Deklar.k, 1)
                de(6) = CShort((30 * (Deklar.k - 1)))
                If Deklar.k < 7 Then
                    lst12z.Text = Mid(Deklar.zzod, Deklar.k + 6, 1)
                    de(12) = CShort((30 * (Deklar.k + 5)))
                Else
                    lst12z.Text = Mid(Deklar.zzod, Deklar.k - 6, 1)
                    de(12) = CShort((30 * (Deklar.k - 7)))
                End If
            End If
        Else
            ' A "B" record has no houses: all 36 house boxes are cleared, bezdom becomes "t", and
            ' de keeps its earlier values.
            chkDomy.Checked = False
            Deklar.bezdom = "t"
            lst1s.Text = ""
            lst1m.Text = ""
            lst1z.Text = ""
            lst2s.Text = ""
            lst2m.Text = ""
            lst2z.Text = ""
            lst3s.Text = ""
            lst3m.Text = ""
            lst3z.Text = ""
            lst4s.Text = ""
            lst4m.Text = ""
            lst4z.Text = ""
            lst5s.Text = ""
            lst5m.Text = ""
            lst5z.Text = ""
            lst6s.Text = ""
            lst6m.Text = ""
            lst6z.Text = ""

            lst7s.Text = ""
            lst7m.Text = ""
            lst7z.Text = ""
            lst8s.Text = ""
            lst8m.Text = ""
            lst8z.Text = ""
            lst9s.Text = ""
            lst9m.Text = ""
            lst9z.Text = ""
            lst10s.Text = ""
            lst10m.Text = ""
            lst10z.Text = ""
            lst11s.Text = ""
            lst11m.Text = ""
            lst11z.Text = ""
            lst12s.Text = ""
            lst12m.Text = ""
            lst12z.Text = ""
        End If
        ' Once loading is finished, focus goes to cmdOK.
        cmdOK.Focus()

    End Sub

End Class
