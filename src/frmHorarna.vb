' A Windows Forms MDI child whose private routines fill 12×12 relation matrices between twelve
' bodies, indexed 1 to 12 with row and column 0 unused. The inputs are module-level data: grhor,
' horczas1, horczas2, av, ds and s1. Bodies 6 and 12 take part only when wysCer or wysEri is set.
' BadajAplikacyjność writes the aspapl labels, and BadajRefranacje reads them, so it must run
' after it. The collection routine and the prohibition/frustration routine fill horkol, horpro,
' horfru and frupro. Several routines set the shared jd before calling pozycje, so they depend on
' the order in which they are called.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmHorarna
    Inherits System.Windows.Forms.Form
    Private zywdod As String
    Private wysHorCer, wysHorEri As Boolean
    Private tauhor As Double
    Private horznak(20) As Byte

    Public Sub New()
        InitializeComponent()
        ' Set before the window exists, as in frmMiastaMR.New.
        Me.MdiParent = frmAstrolog
    End Sub

    Public WithEvents optPojedyncze As System.Windows.Forms.RadioButton
    Public WithEvents lblCzas_Miejsce As System.Windows.Forms.Label
    Public WithEvents chkGMT As System.Windows.Forms.CheckBox
    Public WithEvents lblSepDlugStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepDlugMinuty As System.Windows.Forms.TextBox
    Public WithEvents cmdZapiszMiasto As System.Windows.Forms.Button
    Public WithEvents cmdUsunMiasto As System.Windows.Forms.Button
    Public WithEvents chkRadix As System.Windows.Forms.CheckBox
    Public WithEvents txtTablica As System.Windows.Forms.TextBox
    Public WithEvents lblTablica As System.Windows.Forms.Label
    Public WithEvents lblKmunikat As System.Windows.Forms.Label
    Public WithEvents cmdInfo As System.Windows.Forms.Button
    Friend WithEvents fraKomunikat As System.Windows.Forms.GroupBox
    Public WithEvents lblKomunikat As System.Windows.Forms.Label
    Public WithEvents cboPanstwo As System.Windows.Forms.ComboBox

    Dim de(18) As Integer                                           'TABLICA DECAN
    Dim frupro(12, 12) As Integer                                   'frustracja i prohibicja
    Dim ho(18) As Integer                                           'TABLICA HYPSOM
    Dim horfru(12, 12) As Integer                                   'frustracja
    Dim horkol(12, 12) As Integer                                   'KOLEKCJA TRANZYTU
    Dim horpro(12, 12) As Integer                                   'prohibicja
    ''' <summary>
    ''' Per-body orb, read by BadajKolekcje: two bodies count as close when their in-sign degrees
    ''' differ by less than the sum of their two entries.
    ''' </summary>
    Dim porb(12) As Single

    ''' <summary>
    ''' Per-body time limit. A contact time in horczas1 or horczas2 counts only when it is smaller
    ''' than this value.
    ''' </summary>
    Dim horczas(12) As Double                                       'ASC + OBIEGI
    Dim horczas1(12, 12) As Double                                  'APL W DZIEŃ I NOC 'MACIERZ APLIKACJI KOLEKCJI
                                                                    'MACIERZ APLIKACJI PROHIBICJI I FRUSTRACJI
    Dim horczas2(12, 12) As Double                                  'S/A
    Dim horref(12, 12) As Double                                    'MACIERZ KONCENTRACJI
    Dim grhor(12, 12) As Double
    Dim horkier(12, 12) As String                                   'strzalki
    Dim zywd As String
    Dim zywn As String
    ''' <summary>
    ''' Per-body flag. A value of 1 makes BadajRefranacje record 20 plus that body's index.
    ''' </summary>
    Dim kahor(18) As Byte

    ''' <summary>
    ''' Labels every ordered pair (i, j) from grhor and horczas2. Pairs that are skipped keep "" in
    ''' aspapl and " " in horkier.
    ''' </summary>
    Private Sub BadajAplikacyjność()                                'UWZGLĘDNIENIE BUG: WYSTĘP JEDNEGO ZNAKU
        lw = "r"                                                    'W CZĘŚCI JEST PEŁNÓWKĄ W KOLEJNEJ CZĘŚCI TYLKO APLIKACJĄ SEPARACJĄ
        aw = "a"
        elekt = 4
        Dim j As Short
        For i As Short = 1 To 12
            For j = 1 To 12
                aspapl(i, j) = ""
                horkier(i, j) = " "
                ' Skips the diagonal, and skips pairs involving body 6 or 12 when their display
                ' flag is off.
                If Not j = i And Not (j = 6 And Not wysCer) And Not (j = 12 And Not wysEri) Then
                    ' Any positive grhor counts here, including 1, so with a positive horczas2 the
                    ' pair is labelled APL before the A/S test is reached.
                    If grhor(i, j) > 0 And horczas2(i, j) > 0 Then aspapl(i, j) = "APL" : horkierunek(i, j) : GoTo 100 'APLIKACJA
                    ' Only for S/A: jd is loaded with the contact time before pozycje2 and
                    ' horkierunek are called.
                    If grhor(i, j) = 0 And horczas2(i, j) > 0 Then aspapl(i, j) = "S/A" : jd = horczas2(i, j) : Call pozycje2(i, j) : horkierunek(i, j) : GoTo 100 'SEPARACJA
                    ' A/S needs grhor exactly 1 and no contact time. For example, grhor 2 with
                    ' horczas2 0 falls through to SEP, as does a negative grhor.
                    If grhor(i, j) = 1 And horczas2(i, j) = 0 Then aspapl(i, j) = "A/S" : GoTo 100
                    aspapl(i, j) = "SEP" : GoTo 100
100:            End If
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' For each pair (k, l) not linked by grhor = 1, looks for a third body i that is linked to
    ''' both and sits at a later degree within its sign. The chosen i is stored in horkol(k, l).
    ''' </summary>
    Private Sub BadajKolekcje()
        Dim tb As Double
        Dim ta As Double
        Dim tc As Double
        ' pm holds the best candidate found so far for each pair and is compared against each new
        ' candidate i.
        Dim pm(,) As Integer = New Integer(12, 12) {}
        For i As Short = 1 To 12
            For j As Short = 1 To 12
                horkol(i, j) = 0                                                'macierz wskazująca na aspekt kolekcji odwrotnei do aplikacji
            Next j
        Next i

        For k As Short = 1 To 12
            ' Reduces the longitude to its degree within the 30° sign. For example, 75.5 becomes
            ' 75.5 − 30·2 = 15.5.
            ta = s1(k) - 30 * Int(s1(k) / 30)                          'poczatki planet wsp.
            For l As Short = 1 To 12
                tb = s1(l) - 30 * Int(s1(l) / 30)
                If l <> k And grhor(k, l) <> 1 And Not ((l = 6 Or k = 6) And Not wysCer) And Not ((l = 12 Or k = 12) And Not wysEri) Then
                    pm(k, l) = 0
                    For i As Short = 1 To 12
                        tc = s1(i) - 30 * Int(s1(i) / 30)
                        ' A candidate i must lie at or beyond both k and l in in-sign degree.
                        If i <> l And i <> k And tc >= ta And tc >= tb And Not (i = 6 And Not wysCer) And Not (i = 12 And Not wysEri) Then
                            ' When any of the three av entries is 1, this i contributes nothing:
                            ' with the checkbox clear it jumps to Next i, and when checked the
                            ' ElseIf branch is still not taken.
                            If av(k, i) = 1 Or av(l, i) = 1 Or av(k, l) = 1 Then 'ASPEKTY PEŁNE I OGÓLNE
                                If Not frmHorPlan.chkPółsekstyl.Checked Then GoTo 100
                            ElseIf grhor(k, l) <> 1 And grhor(k, i) = 1 And grhor(l, i) = 1 And (Math.Abs(ta - tc) < porb(k) + porb(i) Or horczas1(k, i) > 0 And horczas1(k, i) < horczas(k) And horczas1(k, i) < horczas(l)) And (Math.Abs(tb - tc) < porb(l) + porb(i) Or horczas1(l, i) > 0 And horczas1(l, i) < horczas(l) And horczas1(l, i) < horczas(k)) Then
                                ' i must share some attribute with k: a ds entry, a ho or de
                                ' entry, or, by day or night, the digit of zywd or zywn at
                                ' position da.
                                If ds(1, k) = ds(1, i) Or ds(1, k) = ds(2, i) Or ds(2, k) = ds(1, i) Or ds(2, k) = ds(2, i) Then
                                    horkol(k, l) = i
                                ElseIf ds(3, k) = ds(3, i) Then
                                    horkol(k, l) = i
                                ElseIf ho(i) = ho(k) Then
                                    horkol(k, l) = i
                                ElseIf de(i) = de(k) Then
                                    horkol(k, l) = i
                                ElseIf wyraz = "dzień" And Val(Mid(zywd, da(i), 1)) = Val(Mid(zywd, da(k), 1)) Then
                                    horkol(k, l) = i
                                ElseIf wyraz = "noc" And Val(Mid(zywn, da(i), 1)) = Val(Mid(zywn, da(k), 1)) Then
                                    horkol(k, l) = i
                                End If
                                If horkol(k, l) = i Then
                                    ' The k test passed. horkol is cleared so the same set of
                                    ' attribute checks can be repeated against l.
                                    horkol(k, l) = 0
                                    If ds(1, l) = ds(1, i) Or ds(1, l) = ds(2, i) Or ds(2, l) = ds(1, i) Or ds(2, l) = ds(2, i) Then
                                        horkol(k, l) = i
                                    ElseIf ds(3, l) = ds(3, i) Then
                                        horkol(k, l) = i
                                    ElseIf ho(i) = ho(l) Then
                                        horkol(k, l) = i
                                    ElseIf de(i) = de(l) Then
                                        horkol(k, l) = i
                                    ElseIf wyraz = "dzień" And Val(Mid(zywd, da(i), 1)) = Val(Mid(zywd, da(l), 1)) Then
                                        horkol(k, l) = i
                                    ElseIf wyraz = "noc" And Val(Mid(zywn, da(i), 1)) = Val(Mid(zywn, da(l), 1)) Then
                                        horkol(k, l) = i
                                    End If
                                    If horkol(k, l) = i Then
                                        ' Tie-break against the earlier candidate. A positive
                                        ' horczas2 from k beats none, and between two positive
                                        ' values the smaller wins. With neither positive, the
                                        ' smaller horczas1 wins. On equal values the newer i is
                                        ' kept.
                                        If pm(k, l) > 0 Then
                                            ' Example: horczas2(k, pm) = 3 and horczas2(k, i) = 5
                                            ' keeps the earlier candidate in horkol.
                                            If horczas2(k, i) > 0 And horczas2(k, pm(k, l)) > 0 Then
                                                If horczas2(k, pm(k, l)) < horczas2(k, i) Then : horkol(k, l) = pm(k, l) : Else : pm(k, l) = horkol(k, l) : End If
                                            ElseIf horczas2(k, pm(k, l)) > 0 Then
                                                horkol(k, l) = pm(k, l)
                                            ElseIf horczas2(k, i) > 0 Then
                                                pm(k, l) = horkol(k, l)
                                            ElseIf horczas1(k, pm(k, l)) < horczas1(k, i) Then
                                                horkol(k, l) = pm(k, l)
                                            Else
                                                pm(k, l) = horkol(k, l)
                                            End If
                                        Else : pm(k, l) = horkol(k, l)
                                        End If
                                    End If
                                End If
                            End If
                        End If
100:                Next i
                End If
            Next l
        Next k
    End Sub

    ''' <summary>
    ''' For each pair (i, j) with a horczas2 contact, finds the third body k that reaches i or j
    ''' earliest within k's own limit. It then records k as prohibition (horpro) or frustration
    ''' (horfru), and frupro notes which of i or j was reached.
    ''' </summary>
    Private Sub BadajProhibicjeiFrustracje()                             'TABLICE: HORPRO(i,j); HORFRU(l,j); FRUPRO(k,l)
        Dim tempor As Double
        Dim tf(12) As Double
        For l As Short = 1 To 12
            For k As Short = 1 To 12
                horpro(l, k) = 0
                horfru(l, k) = 0                                                  'PROHIBICJA FRUSTRACJA
                frupro(l, k) = 0
            Next k
        Next l
        For i As Short = 1 To 12
            For j As Short = 1 To 12
                If j = i Then GoTo 99
                If (i = 6 Or j = 6) And Not wysCer Then GoTo 99
                If (i = 12 Or j = 12) And Not wysEri Then GoTo 99
                If horczas2(i, j) = 0 Then GoTo 99
                ' tempor starts at the i–j contact time. Only a k arriving strictly earlier
                ' replaces it, so the last k stored is the earliest one.
                tempor = horczas2(i, j)
                For k As Short = 1 To 12
                    If k = i Then GoTo 100
                    If k = j Then GoTo 100
                    If k = 6 And Not wysCer Then GoTo 100
                    If k = 12 And Not wysEri Then GoTo 100
                    ' When any of the three av entries is 1, k is skipped whatever the checkbox
                    ' state.
                    If av(i, k) = 1 Or av(j, k) = 1 Or av(i, j) = 1 Then
                        If frmHorPlan.chkPółsekstyl.Checked Then
                            If grhor(i, j) <> 1 Then GoTo 100
                        Else : GoTo 100
                        End If
                    Else
                        If horczas2(k, j) > 0 And horczas(k) > horczas2(k, j) And horczas2(k, j) < tempor Then tempor = horczas2(k, j) : horpro(i, j) = k : frupro(i, j) = j : jd = horczas2(k, j)
                        If horczas2(k, i) > 0 And horczas(k) > horczas2(k, i) And horczas2(k, i) < tempor Then tempor = horczas2(k, i) : horpro(i, j) = k : frupro(i, j) = i : jd = horczas2(i, k)
                        ' True only when this k was stored on this pass, since each k value is
                        ' visited once per pair.
                        If horpro(i, j) = k Then
                            Call pozycje("")
                            ' Angular gap between s and w folded into 0–180. For example, s = 350
                            ' and w = 10 give 340, which becomes 20.
                            tf(i) = Math.Abs(s(i) - w(i)) : If tf(i) > 180 Then tf(i) = 360 - tf(i)
                            tf(j) = Math.Abs(s(j) - w(j)) : If tf(j) > 180 Then tf(j) = 360 - tf(j)
                            ' k counts as frustration when the body it reached has the smaller
                            ' gap, and as prohibition otherwise. On equal gaps, reaching j is
                            ' frustration. Each branch sets both matrices, so an earlier k's entry
                            ' is cleared.
                            If tf(i) < tf(j) Then
                                If frupro(i, j) = i Then
                                    horfru(i, j) = k : horpro(i, j) = 0
                                ElseIf frupro(i, j) = j Then
                                    horfru(i, j) = 0 : horpro(i, j) = k
                                End If
                            ElseIf frupro(i, j) = i Then
                                horfru(i, j) = 0 : horpro(i, j) = k
                            ElseIf frupro(i, j) = j Then
                                horfru(i, j) = k : horpro(i, j) = 0
                            End If
                        End If
                    End If
100:            Next k
99:         Next j
        Next i
    End Sub

    ''' <summary>
    ''' Runs only on pairs labelled APL or S/A by BadajAplikacyjność. It stores a body index in
    ''' horref(i, j), or 20 plus that index when a ka or kahor flag is set.
    ''' </summary>
    Private Sub BadajRefranacje()
        Dim ta(12) As Double
        Dim r As Integer
        For i As Short = 1 To 12
            For j As Short = 1 To 12
                horref(i, j) = 0                                    'REFRANACJA
                If av(i, j) = 1 And Not frmHorPlan.chkPółsekstyl.Checked Then GoTo 1000
                If j = i Then GoTo 1000
                If (aspapl(i, j) <> "APL" And aspapl(i, j) <> "S/A") Or horczas2(i, j) = 0 Then GoTo 1000
                If (i = 6 Or j = 6) And Not wysCer Then GoTo 1000
                If (i = 12 Or j = 12) And Not wysEri Then GoTo 1000
                ' For example, kahor(3) = 1 gives 23. Values above 20 therefore carry the flagged
                ' body's index.
                If kahor(i) = 1 Then horref(i, j) = 20 + i : GoTo 1000 'WPIERANCIE Ka PLANETY
                If kahor(j) = 1 Then horref(i, j) = 20 + j : GoTo 1000 'WPIERANCIE Ka PLANETY
                ' When either body's limit ends before the contact time, the body with the smaller
                ' limit is stored and r holds the other one. On equal limits, i is stored.
                If horczas(j) < horczas2(i, j) Or horczas(i) < horczas2(i, j) Then
                    If horczas(j) < horczas(i) Then horref(i, j) = j : r = i Else horref(i, j) = i : r = j
                    ' jd is set to the stored body's limit so that pozycje is called for that time
                    ' before ka is read.
                    jd = horczas(horref(i, j))
                    Call pozycje("")
                    If ka(r) = 1 Then horref(i, j) = 20 + r 'WPIERANCIE Ka PLANETY
                Else
                    ' When the contact falls within both limits, pozycje is called at the contact
                    ' time instead. Then j is marked only if i is unflagged, and a flagged i takes
                    ' precedence.
                    jd = horczas2(i, j)
                    Call pozycje("")
                    r = 0
                    If ka(j) = 1 And ka(i) = 0 Then
                        horref(i, j) = 20 + j
                    ElseIf ka(i) = 1 Then
                        horref(i, j) = 20 + i
                    End If
                End If
1000:       Next j
        Next i
    End Sub
End Class
