' Totals the ela–elb interval lengths as days, hours and minutes, and drops near-zero-length
' intervals from ela/elb or elc/eld, shifting later entries down and shrinking the shared count
' ele.
Partial Public Class frmElekcja
    Inherits System.Windows.Forms.Form

    Private Sub elewynik()
        If Not (odkryj = "elekcja") Then Exit Sub
        Dim i As Short : zet = 0.0#
        For i = 1 To ik
            zet = zet + elb(i) - ela(i)
        Next i
        ' Converts days to minutes, adding one before truncating; a total of 1.5 gives 2161, shown
        ' as "1 d 12 h 1 m".
        zet = Int(1440.0# * zet + 1.0#)
        zet0 = Int(zet / 1440.0#) : wyraz = Trim(Str(zet0)) + " d " : zet -= 1440.0# * zet0
        zet0 = Int(zet / 60.0#) : zet -= 60.0# * zet0
        wyraz = wyraz + Trim(Str(zet0)) + " h " + Trim(Str(zet)) + " m"
        txtCzas.Text = wyraz : txtCzas.Refresh()
    End Sub

    Private Sub eliminujPunktoweAB()
        Dim i, j As Short

        If (ele = 1 And System.Math.Abs(ela(1) - elb(1)) < 0.00001) Then ele = 0 : Exit Sub

        For i = 1 To ele - 1
            ' The For bound was fixed on entry, so this stops once removals shrink ele.
            If (i > ele) Then Exit For
            If (System.Math.Abs(ela(i) - elb(i)) < 0.00001) Then
                For j = i To ele - 1
                    ela(j) = ela(j + 1) : elb(j) = elb(j + 1)
                Next j
                ' Stepping i back rechecks the entry just shifted into slot i.
                i -= 1 : ele -= 1
            End If
        Next i
        ' The loop ends before the last entry, so it is checked here.
        If (ele > 0 AndAlso System.Math.Abs(ela(ele) - elb(ele)) < 0.00001) Then ele -= 1
    End Sub

    ''' <summary>
    ''' Same compaction as above, applied to the elc/eld pairs.
    ''' </summary>
    Private Sub eliminujPunktoweCD()
        Dim i, j As Short

        If (ele = 1 And System.Math.Abs(elc(1) - eld(1)) < 0.00001) Then ele = 0 : Exit Sub

        For i = 1 To ele - 1
            If (i > ele) Then Exit For
            If (System.Math.Abs(elc(i) - eld(i)) < 0.00001) Then
                For j = i To ele - 1
                    elc(j) = elc(j + 1) : eld(j) = eld(j + 1)
                Next j
                i -= 1 : ele -= 1
            End If
        Next i
        If (ele > 0 AndAlso System.Math.Abs(elc(ele) - eld(ele)) < 0.00001) Then ele -= 1
    End Sub

End Class
