' Works out which time-cycle options (daily, monthly, yearly, 12-, 25- and 100-year) the form
' offers, and which one is selected, from its planet checkboxes and mode fields. obliczPW reads
' the checkboxes into the shared pewu array. From it, obliczPW derives the count pw, the highest
' selected index pew and a category code tw, all kept in form-level fields. SprawdzCykl disables
' every cycle option and, when fraPlanetyWybrane is enabled, refreshes those fields. It then
' follows the first branch that matches lw, aw, grafik, horoskop and the radio buttons, enabling
' options and forcing a valid selection.
Option Strict Off
Option Explicit On


Partial Public Class frmPlanety
    Inherits System.Windows.Forms.Form

    Public Sub obliczPW()

        pw = 0
        pew = 0
        ' A box counts only when it is both checked and enabled. Index equals checkbox number plus
        ' one, so chkPlaneta0 maps to pewu(1) and chkPlaneta16 to pewu(17).
        pewu(1) = chkPlaneta0.Checked And chkPlaneta0.Enabled
        pewu(2) = chkPlaneta1.Checked And chkPlaneta1.Enabled
        pewu(3) = chkPlaneta2.Checked And chkPlaneta2.Enabled
        pewu(4) = chkPlaneta3.Checked And chkPlaneta3.Enabled
        pewu(5) = chkPlaneta4.Checked And chkPlaneta4.Enabled
        pewu(6) = chkPlaneta5.Checked And chkPlaneta5.Enabled
        pewu(7) = chkPlaneta6.Checked And chkPlaneta6.Enabled
        pewu(8) = chkPlaneta7.Checked And chkPlaneta7.Enabled
        pewu(9) = chkPlaneta8.Checked And chkPlaneta8.Enabled
        pewu(10) = chkPlaneta9.Checked And chkPlaneta9.Enabled
        pewu(11) = chkPlaneta10.Checked And chkPlaneta10.Enabled
        pewu(12) = chkPlaneta11.Checked And chkPlaneta11.Enabled
        pewu(13) = chkPlaneta12.Checked And chkPlaneta12.Enabled
        pewu(14) = chkPlaneta13.Checked And chkPlaneta13.Enabled
        pewu(15) = chkPlaneta14.Checked And chkPlaneta14.Enabled
        pewu(16) = chkPlaneta15.Checked And chkPlaneta15.Enabled
        pewu(17) = chkPlaneta16.Checked And chkPlaneta16.Enabled
        ' Indexes 25 to 27 all copy the single chkPlanetoidy box.
        pewu(25) = chkPlanetoidy.Checked And chkPlanetoidy.Enabled
        pewu(26) = chkPlanetoidy.Checked And chkPlanetoidy.Enabled
        pewu(27) = chkPlanetoidy.Checked And chkPlanetoidy.Enabled

        wysTra = pewu(25)

        ' Counts the selected planets into pw and leaves pew at the highest selected index. For
        ' example, chkPlaneta0 and chkPlaneta7 checked give pw = 2 and pew = 8.
        For i As Integer = 0 To 16

            If pewu(i + 1) Then pw = pw + 1 : pew = i + 1
        Next

        ' The branch order matters, since each test assumes the earlier ones failed. Index 2
        ' (chkPlaneta1) and the boundary between indexes 6 and 7 decide the code.
        If pw = 0 Then
            tw = 0
        ElseIf pw = 1 And pew = 2 Then
            tw = 1
        ElseIf pw = 1 Then
            ' With Option Strict Off, True converts to -1. A single planet above index 6 therefore
            ' gives 3 - (-1) = 4, and one at index 6 or below gives 3.
            tw = 3 - (pew > 6)
        ElseIf pew < 7 And pewu(2) = False Then
            tw = 3
        ElseIf pew > 6 And pewu(1) = False And pewu(2) = False And pewu(3) = False And pewu(4) = False And pewu(5) = False And pewu(6) = False Then
            tw = 4
        ElseIf pewu(2) = False Then
            tw = 5
        Else
            tw = 6
        End If

        ' Planetoids add 3 only after tw is set, so tw ignores them. The pw = 1 test below and the
        ' pw = 0 exit in SprawdzCykl see the sum.
        If wysTra Then pw = pw + 3

        ' Needs exactly one planet and no planetoids; nothing here disables the box otherwise.
        If optPrezentacjaGraficzna.Enabled And optPlanetyWybranedoRadix.Checked = True And pw = 1 Then

            chkLinieAspektów.Enabled = True
        End If
    End Sub

    Sub SprawdzCykl()


        ' Each branch below only enables what it allows; if no branch matches, every option stays
        ' disabled.
        opt100letni.Enabled = False
        opt25letni.Enabled = False
        opt12letni.Enabled = False
        optRoczny.Enabled = False
        optMiesięczny.Enabled = False
        optDzienny.Enabled = False

        If fraPlanetyWybrane.Enabled Then

            obliczPW()

            ' An empty selection leaves all cycles disabled. When the frame is disabled, pw is not
            ' consulted.
            If pw = 0 Then Exit Sub
        End If

        ' Only the first matching condition runs, so lw = "t" with optAsc checked never reaches
        ' the radix branches.
        If (lw = "f" And aw = "2") Then

            ' Exactly one of daily and monthly ends up enabled and selected, chosen by
            ' optPlaneta1.
            optDzienny.Enabled = optPlaneta1.Checked
            optDzienny.Checked = optPlaneta1.Checked

            optMiesięczny.Enabled = Not optPlaneta1.Checked
            optMiesięczny.Checked = Not optPlaneta1.Checked

        ElseIf lw = "f" And grafik And (aw = "14" Or aw = "18") Then

            optMiesięczny.Enabled = True
            optRoczny.Enabled = True
            ' Longer cycles are disabled as faster planets are ticked, using Checked alone rather
            ' than Enabled: 12-year by chkPlaneta1, 25-year by chkPlaneta1 or chkPlaneta2, and
            ' 100-year by any of chkPlaneta0 to chkPlaneta5.
            opt12letni.Enabled = Not chkPlaneta1.Checked
            opt25letni.Enabled = (Not chkPlaneta1.Checked) And (Not chkPlaneta2.Checked)
            opt100letni.Enabled = (Not chkPlaneta0.Checked) And (Not chkPlaneta1.Checked) And (Not chkPlaneta2.Checked) And
                              (Not chkPlaneta3.Checked) And (Not chkPlaneta4.Checked) And
                              (Not chkPlaneta5.Checked)

        ElseIf lw = "t" And (optAsc.Checked Or optMC.Checked) Then

            optDzienny.Enabled = True
            optDzienny.Checked = True

        ElseIf lw = "t" And optPlanetydoElementRadix.Checked Or
                lw = "f" And aw = "1" Then

            ' chkPlaneta1 is tested first and wins even when other planets are also ticked.
            If chkPlaneta1.Checked Then

                optMiesięczny.Enabled = True
                optMiesięczny.Checked = chkPlaneta1.Checked

            ElseIf chkPlaneta0.Checked Or chkPlaneta2.Checked Or chkPlaneta3.Checked Then

                optMiesięczny.Enabled = True
                optRoczny.Enabled = True

                ' Yearly becomes the default only when neither allowed option is already selected,
                ' so an existing monthly choice survives.
                If Not optRoczny.Checked And Not optMiesięczny.Checked Then optRoczny.Checked = True

            ElseIf chkPlaneta4.Checked Or chkPlaneta5.Checked And chkPlaneta6.Enabled Then

                optRoczny.Enabled = True
                opt12letni.Enabled = False
            Else
                optRoczny.Enabled = True

            End If

        ElseIf lw = "t" And optPlanetyWybranedoRadix.Checked Then

            optDzienny.Enabled = False
            optMiesięczny.Enabled = True
            optRoczny.Enabled = Not chkPlaneta1.Checked
            opt12letni.Enabled = False
            opt25letni.Enabled = False
            opt100letni.Enabled = False

            ' The long cycles were just disabled, so a selected one moves to yearly when
            ' chkPlaneta1 is unticked, otherwise to monthly.
            If opt100letni.Checked Or opt25letni.Checked Or opt12letni.Checked Then

                If Not opt25letni.Enabled And opt12letni.Enabled Then
                    optRoczny.Checked = True
                ElseIf Not opt12letni.Enabled And optRoczny.Enabled Then
                    optRoczny.Checked = True
                ElseIf Not optRoczny.Enabled Then
                    optMiesięczny.Checked = True
                End If

            ElseIf (optRoczny.Checked And Not optRoczny.Enabled) Or (optDzienny.Checked And Not optDzienny.Enabled) Then

                optMiesięczny.Checked = True

                ' Sets the picker to show month and year, holding the first day of the current
                ' month; d, m and y receive that date.
                Data.Format = DateTimePickerFormat.Custom
                Data.CustomFormat = "MMMM yyyy"
                Data.Value = DateTime.Now
                d = 1
                m = Data.Value.Month
                y = Data.Value.Year
                Data.Value = New Date(y, m, d)

            ElseIf optRoczny.Enabled And Not optMiesięczny.Enabled And Not optDzienny.Enabled Then

                optRoczny.Checked = True

            End If

        ElseIf (lw = "t" And optPlanetaWybranadoRadix.Checked) Or horoskop = "tranzOkresDyr" Then

            ' optPlaneta1 allows only daily, and optPlaneta0 or optPlaneta2 to optPlaneta5 select
            ' monthly. Any other choice adds yearly, which is selected only if neither yearly nor
            ' monthly is checked.
            optDzienny.Enabled = optPlaneta1.Checked
            optMiesięczny.Enabled = Not optPlaneta1.Checked
            If optPlaneta1.Checked Then
                optDzienny.Checked = True
            ElseIf optPlaneta0.Checked Or optPlaneta2.Checked Or optPlaneta3.Checked Or optPlaneta4.Checked Or optPlaneta5.Checked Then
                optMiesięczny.Checked = True
            Else
                optRoczny.Enabled = True
                If Not optRoczny.Checked And Not optMiesięczny.Checked Then optRoczny.Checked = True
            End If

        ElseIf lw = "j" And horoskop <> "tranzOkresDyr" Then
            optRoczny.Enabled = True
            opt12letni.Enabled = False

            ' When neither yearly nor 12-year is selected, yearly is chosen and the picker is
            ' reset to 1 January of the current year, shown as the year after leading spaces.
            If Not optRoczny.Checked And Not opt12letni.Checked Then

                optRoczny.Checked = True

                Data.Format = DateTimePickerFormat.Custom
                Data.CustomFormat = "        yyyy"
                Data.Value = DateTime.Now
                d = 1
                m = 1
                y = Data.Value.Year
                Data.Value = New Date(y, m, d)

            End If

        ElseIf lw = "o" Then

            ' Monthly is offered only for optPlaneta1 with aw "3"; otherwise yearly is offered
            ' instead, never both.
            optMiesięczny.Enabled = optPlaneta1.Checked And aw = "3"
            optMiesięczny.Checked = optPlaneta1.Checked And aw = "3"
            optRoczny.Enabled = Not optMiesięczny.Enabled
            opt12letni.Enabled = False
            opt25letni.Enabled = False
            opt100letni.Enabled = False

            ' Yearly is forced for optPlaneta1 with aw "2", or when no valid cycle is selected.
            ' The later tests also end on yearly, catching a long cycle still checked after being
            ' disabled.
            If (optPlaneta1.Checked And aw = "2") Or
               (Not (optMiesięczny.Checked And aw = "3") And
                Not optRoczny.Checked And Not opt12letni.Checked _
                And Not opt25letni.Checked And Not opt100letni.Checked) Then
                optRoczny.Checked = True
            ElseIf (opt100letni.Checked Or opt25letni.Checked) And Not opt100letni.Enabled And opt25letni.Enabled Then
                optRoczny.Checked = True
            ElseIf (opt100letni.Checked Or opt25letni.Checked Or opt12letni.Checked) And Not opt25letni.Enabled And opt12letni.Enabled Then
                optRoczny.Checked = True
            ElseIf (opt100letni.Checked Or opt25letni.Checked Or opt12letni.Checked) And Not opt12letni.Enabled Then
                optRoczny.Checked = True
            End If


        End If

    End Sub

End Class
