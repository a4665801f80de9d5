' Handles the mnuMenu click by hiding this form, closing frm1, clearing gFlag and closing
' frmEdytor if it is shown. It then tests horoskop, and in some branches lw, bw, forma, okresowe
' or odkryj, through one If/ElseIf chain to undo what the current mode set up: closing its forms,
' releasing file numbers, restoring menu items or resetting shared flags and arrays. Conditions
' are tested in order and only the first match runs, so "nakshatry" reaches only the branch that
' also calls powzodiak. Whatever branch runs, or none, the handler ends by calling wczytajMenu(1).
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Microsoft.Win32.SafeHandles
Imports ASTROLOG_5._0.Proced
Imports ASTROLOG_5._0.Sub_
Imports ASTROLOG_5._0.FormatR
Imports ASTROLOG_5._0.Rysuj


Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

#Region "Menu 1"
    Private Sub mnuMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMenu.Click
        Me.Hide()
        frm1.Close()
        gFlag = 0
        If frmEdytor.Visible Then frmEdytor.Close()
        ' This test comes before every other horoskop check, so while okresowe is "t" any horoskop
        ' not beginning with "okresharmon" lands here. For example, "horarna" would then close
        ' frmPlanety rather than frmHorPlan.
        If okresowe = "t" And Mid(horoskop, 1, 11) <> "okresharmon" Then
            If horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne" Then
                frmAspektyG.Close()
            Else
                frmPlanety.Close()
                ' kw equal to 2 closes frmAspektyK; any other value closes frmAspektyW.
                If kw = 2 Then frmAspektyK.Close() Else frmAspektyW.Close()
            End If
            grafik = False
        ElseIf horoskop = "horarna" Then
            frmHorPlan.Close() : frmHorarna.Close()
            ' A value above 0 is taken as an open file; resetting it to 0 after FileClose keeps a
            ' later click from closing the same number again.
            If HorNum > 0 Then
                FileClose(HorNum) : HorNum = 0
            End If
        ElseIf Mid(horoskop, 1, 6) = "harmon" Then
            ' Only the menu caption is restored here; no form is closed.
            mnuKontynuacja.Text = "Kontynuacja"
        ElseIf Mid(horoskop, 1, 11) = "okresharmon" Then
            frmHarmontra.Close() : frmAspektyW.Close()
        ElseIf horoskop = "projekt" Then
            ' The projekt and biorytmy branches each clear their own bazaWczyt slot, 5 here and 3
            ' below.
            frmProjekt.Close() : bazaWczyt(5) = 0
            If projektNum > 0 Then
                FileClose(projektNum) : projektNum = 0
            End If
        ElseIf horoskop = "figuryTranzyt" Or horoskop = "figuryEfem" Then
            frmFiguryTranzytowe.Close() : frmFigury.Close()
        ElseIf horoskop = "biorytmy" Then
            frmBiorytmy.Close() : bazaWczyt(3) = 0
        ElseIf horoskop = "zacma" Then
            zacmik = False : frmZacmienia.Close()
        ElseIf horoskop = "fazy" Then
            zacmik = False : frmFazy.Close()
        ElseIf horoskop = "nakshatry" Then
            frmLeonowe.Close() : powzodiak()
        ElseIf horoskop = "horefemer" And bw = "optimum" Then
            frmFiguryTranzytowe.Close() : frmSzukanie1.Close()
            frmOptimum.Close()
        ElseIf horoskop = "wieleplanet" Or (horoskop = "horefemer" And bw = "wieleplanet") Then
            frmSzukanie1.Close() : frmSzukacz.Close()
        ElseIf Microsoft.VisualBasic.Left(horoskop, 9) = "kalendarz" Then
            frmKalendarz.Close()
        ElseIf Microsoft.VisualBasic.Left(horoskop, 4) = "Leon" Or horoskop = "pusty" And bw = "jałowy" _
            Or horoskop = "krysztalyPla" Or horoskop = "krysztalyDom" Or horoskop = "krysztalyIng" _
            Or horoskop = "nakshatry" Then
            frmLeonowe.Close()
        ElseIf horoskop = "gwiazdySfer" Then
            frmDMR.Close() : frmGwiazdy.Close()
        ElseIf horoskop = "gwiazdy133" Then
            frmGwiazdy133.Close()
            mnuZapiszGwiazdy.Visible = False
            mnuWczytajGwiazdy.Visible = False
        ElseIf horoskop = "arabskieTab" Then
            frmArabskie.Close()
            mnuZapiszGwiazdy.Visible = False
            mnuWczytajGwiazdy.Visible = False
        ElseIf horoskop = "gwiazdyPrecesja" Then
            frmAspektyW.Close()
        ElseIf horoskop = "progrPryZod" Or horoskop = "progrPryRze" Or horoskop = "progrPryFie" Then
            frmProgresje.Close()
            ' ved follows iDruk(23): 0 gives False and any other value gives True.
            If iDruk(23) = 0 Then ved = False Else ved = True
        ElseIf horoskop = "sfera" Then
            ' When grafik is set, the frmSfera view is dropped and the print, copy and image menus
            ' shown again, while Powrót and Orbity are hidden; otherwise only frmSferyczne is
            ' closed.
            If grafik Then
                frmSfera.Close() : wyraz = Nothing : grafik = False
                imgDruk.Visible = True : mnuDruk.Visible = True
                mnuKopia.Visible = True : mnuObraz.Visible = True
                mnuPowrot.Visible = False : mnuPowrot.Text = "Powrót"
                mnuOrbity.Visible = False
            Else
                frmSferyczne.Close()
            End If
        ElseIf horoskop = "taniec" Then
            frmTaniec.Close()
        ElseIf lw = "v" Or horoskop = "astrokar" Then
            ' orient False closes frmAstropas and True closes frmAstropasH; both Astrokan forms
            ' are closed either way.
            If orient = False Then frmAstropas.Close() Else frmAstropasH.Close()
            frmAstrokanM.Close() : frmAstrokanC.Close()
        ElseIf lw = "x" Then
            lw = ""
            ' Both open files are closed before BazaNum is taken again from FreeFile, so the
            ' reopened file never reuses a stale number.
            If SelNum > 0 Then
                FileClose(SelNum) : SelNum = 0
            End If
            If BazaNum > 0 Then
                FileClose(BazaNum) : BazaNum = 0
            End If
            BazaNum = FreeFile()
            ' Reopens osoby\<spistemat(0)>.dat for shared read-write random access with 270-byte
            ' records; OkreślZmianę runs only after the file is open.
            FileOpen(BazaNum, Application.StartupPath & "\osoby\" & _
            spistemat(0) & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
            OkreślZmianę()
            frmOsoby.Close() : Me.Hide()
        ElseIf horoskop = "elekcja" Or horoskop = "pusty" Then
            ' frmOptimum is closed only when elekrok is 12; elekrok is then reset to 0 whatever
            ' its value.
            If elekrok = 12 Then frmOptimum.Close()
            frmElekcja.Close() : elekrok = 0
            ' liczSekundy is True only when iDruk(31) is 1.
            If iDruk(31) = 1 Then liczSekundy = True Else liczSekundy = False
        ElseIf horoskop = "planetyTab" Then
            frmEfemerydy.Close()
        ElseIf horoskop = "firdaria" Then
            frmFirdaria.Close()
        ElseIf horoskop = "godzinaplanetarna" Then
            frmGodzPlanet.Close()
        ElseIf Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Then
            mnuHorProfek.Visible = False : mnuSolProfek.Visible = False
            frmMiastaMR.Close()
        ElseIf Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop" Then
            mnuPokazGwiazdy.Visible = False
        ElseIf horoskop = "wedyjska" Then
            frmWedyjska.Close() : powzodiak()
        ElseIf forma = "Daneharm" Then
            frmDane.Hide()
        ElseIf horoskop = "aspektyGraficzne" Or horoskop = "domyGraficzne" Or horoskop = "retroPlanet" Then
            frmAspektyG.Close()
        ElseIf horoskop = "zegar" Then
            rektzeg = False
            mnuDwazegary.Visible = False
            odkryj = Nothing
        ElseIf horoskop = "tattwydzienne" Then
            frmTattwy.Close()
        ElseIf horoskop = "dyrekMid" Or horoskop = "progrMid" Or horoskop = "tranzMid" Then
            frmMidpunkty.Close()
        ElseIf lw = "k" And Microsoft.VisualBasic.Right(horoskop, 3) = "Tra" _
            And (odkryj = "figury" Or odkryj = "figtra") Then
            ' Copies the kept values back: sA and the 20 by 20 avrad from skon and avkon, and xA
            ' from xkon for indices 1 to 12, with lz reset to 0; index 0 of each array is left as
            ' it is.
            lz = 0
            For i As Short = 1 To 20
                sA(i) = skon(i)
                For j As Short = 1 To 20
                    avrad(i, j) = avkon(i, j)
                Next j
            Next i
            For x As Short = 1 To 12
                xA(x) = xkon(x)
            Next x
        ElseIf horoskop = "tranzyty" And bw = "optimum" Then
            frmFiguryTranzytowe.Close()
            frmOptimum.Close()
        ElseIf horoskop = "partner" Then
            ' Each pair avpam(i, j), av(i, j) for i and j from 1 to 18 is passed to swapInt.
            For i As Short = 1 To 18
                For j As Short = 1 To 18
                    swapInt(avpam(i, j), av(i, j))
                Next j
            Next i
        ElseIf horoskop = "biorezonans" Then
            frmBiorezonans.Close()
        End If
        ' Reached after every branch, and also when no condition matched.
        wczytajMenu(1)
    End Sub
#End Region
End Class
