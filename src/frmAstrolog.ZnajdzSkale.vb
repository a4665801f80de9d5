' Two routines of the main form set window geometry from shared state in Deklar and never take
' parameters or return values. znajdzTyp picks the main window's Width and Height and the layout
' code Deklar.formTyp. Whether frm1 is visible decides between chart layouts and the other
' screens. znajdzSkale then sizes the child form named by Deklar.forma from the main window's
' current Width and Height, so its result depends on whatever size was last set, including by
' znajdzTyp. Both read Deklar fields written elsewhere, and the order of their If branches decides
' which case wins.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System

Partial Public Class frmAstrolog
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fits only the child form named by Deklar.forma to the main window. An unmatched value
    ''' changes nothing, and the first matching branch wins. Width is always the main width minus
    ''' 20. Height is the main height minus 43 (-100 + 57) or minus 70 (-100 + 30), depending on the
    ''' form. For a 1010x710 main window a child is 990x667 or 990x640.
    ''' </summary>
    Public Sub znajdzSkale()
        ' Only the width and height of the matched child are written; its location and visibility
        ' are left as they were, and only the two dialog branches at the end touch z-order.
        If Deklar.forma = "Dane" Then
            frmDane.Width = Me.Width - 20
            frmDane.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Daneharm" Then
            frmDane.Width = Me.Width - 20
            frmDane.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Arabskie" Then
            ' If znajdzTyp has just set the 1290x730 size it uses for Arabskie and Gwiazdy, the
            ' child becomes 1270x660.
            frmArabskie.Width = Me.Width - 20
            frmArabskie.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Gwiazdy133" Then
            frmGwiazdy133.Width = Me.Width - 20
            frmGwiazdy133.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Backup" Then
            frmBackup.Width = Me.Width - 20
            frmBackup.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Barwy" Then
            frmBarwy.Width = Me.Width - 20
            frmBarwy.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Firdaria" Then
            frmFirdaria.Width = Me.Width - 20
            frmFirdaria.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "GodzPlanet" Then
            frmGodzPlanet.Width = Me.Width - 20
            frmGodzPlanet.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Obiekty" Then
            frmObiekty.Width = Me.Width - 20
            frmObiekty.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "AstrokanC" Then
            frmAstrokanC.Width = Me.Width - 20
            frmAstrokanC.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "AstrokanM" Then
            frmAstrokanM.Width = Me.Width - 20
            frmAstrokanM.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Frm1" Then
            frm1.Width = Me.Width - 20
            frm1.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Poczęcie" Then
            ' The forma key need not match the form's name: "Poczęcie" resizes frmInfo, so check
            ' this mapping before renaming either side.
            frmInfo.Width = Me.Width - 20
            frmInfo.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Planety" Then
            frmPlanety.Width = Me.Width - 20
            frmPlanety.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "AspektyK" Then
            frmAspektyK.Width = Me.Width - 20
            frmAspektyK.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "AspektyW" Then
            frmAspektyW.Width = Me.Width - 20
            frmAspektyW.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Efemerydy" Then
            frmEfemerydy.Width = Me.Width - 20
            frmEfemerydy.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Biorytmy" Then
            frmBiorytmy.Width = Me.Width - 20
            frmBiorytmy.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Human Design" Then
            frmBiorytmy.Width = Me.Width - 20
            frmBiorytmy.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Bazy" Then
            frmBazy.Width = Me.Width - 20
            frmBazy.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "MR" Then
            frmMR.Width = Me.Width - 20
            frmMR.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "DMR" Then
            frmDMR.Width = Me.Width - 20
            frmDMR.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "DMRP" Then
            frmDMRP.Width = Me.Width - 20
            frmDMRP.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Elekcja" Then
            frmElekcja.Width = Me.Width - 20
            frmElekcja.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Fazy" Then
            frmFazy.Width = Me.Width - 20
            frmFazy.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Figury" Then
            frmFigury.Width = Me.Width - 20
            frmFigury.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "FiguryTranzytowe" Then
            frmFiguryTranzytowe.Width = Me.Width - 20
            frmFiguryTranzytowe.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Formularz" Then
            frmFormularz.Width = Me.Width - 20
            frmFormularz.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Gwiazdy" Then
            frmGwiazdy.Width = Me.Width - 20
            frmGwiazdy.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Gwiazdy133" Then
            frmGwiazdy133.Width = Me.Width - 20
            frmGwiazdy133.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Harmontra" Then
            frmHarmontra.Width = Me.Width - 20
            frmHarmontra.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Horarna" Then
            frmHorarna.Width = Me.Width - 20
            frmHorarna.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Kalendarz" Then
            frmKalendarz.Width = Me.Width - 20
            frmKalendarz.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Miasta" Then
            frmMiasta.Width = Me.Width - 20
            frmMiasta.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "MiastaDMR" Then
            frmMiastaDMR.Width = Me.Width - 20
            frmMiastaDMR.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "MiastaMR" Then
            frmMiastaMR.Width = Me.Width - 20
            frmMiastaMR.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Leonowe" Then
            frmLeonowe.Width = Me.Width - 20
            frmLeonowe.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Miastapol" Then
            frmMiastapol.Width = Me.Width - 20
            frmMiastapol.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Optimum" Then
            frmOptimum.Width = Me.Width - 20
            frmOptimum.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Osoby" Then
            ' For forma "Osoby" with frm1 hidden, znajdzTyp sets 1290x737, and frmOsoby then
            ' becomes 1270x667.
            frmOsoby.Width = Me.Width - 20
            frmOsoby.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Progresje" Then
            frmProgresje.Width = Me.Width - 20
            frmProgresje.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Projekt" Then
            frmProjekt.Width = Me.Width - 20
            frmProjekt.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Szukanie" Then
            frmSzukanie.Width = Me.Width - 20
            frmSzukanie.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Szukanie1" Then
            frmSzukanie1.Width = Me.Width - 20
            frmSzukanie1.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Szukacz" Then
            frmSzukacz.Width = Me.Width - 20
            frmSzukacz.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "SymbolP" Then
            frmSymbolPlanety.Width = Me.Width - 20
            frmSymbolPlanety.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "SymbolZ" Then
            frmSymbolZodiak.Width = Me.Width - 20
            frmSymbolZodiak.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Zaćmienia" Then
            frmZacmienia.Width = Me.Width - 20
            frmZacmienia.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Ustawienia" Then
            ' The 1210x710 size znajdzTyp gives Ustawienia yields a 1190x667 child.
            frmUstawienia.Width = Me.Width - 20
            frmUstawienia.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "SymbolA" Then
            frmSymbolAspekty.Width = Me.Width - 20
            frmSymbolAspekty.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "SymbolF" Then
            frmSymbolFigury.Width = Me.Width - 20
            frmSymbolFigury.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Sfera" Then
            ' Sfera and Taniec share znajdzTyp's 1010x738 size, giving a 990x668 child.
            frmSfera.Width = Me.Width - 20
            frmSfera.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Taniec" Then
            frmTaniec.Width = Me.Width - 20
            frmTaniec.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Sferyczne" Then
            frmSferyczne.Width = Me.Width - 20
            frmSferyczne.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Tattwy" Then
            frmTattwy.Width = Me.Width - 20
            frmTattwy.Height = Me.Height - 100 + 30
        ElseIf Deklar.forma = "Wedyjska" Then
            frmWedyjska.Width = Me.Width - 20
            frmWedyjska.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Władztwo" Then
            frmWładztwo.Width = Me.Width - 20
            frmWładztwo.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Animacja" Then
            ' znajdzTyp sets 1010x683 for Animacja, and this branch then gives 990x640.
            frmAnimacja.Width = Me.Width - 20
            frmAnimacja.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Zakres" Then
            frmZakres.Width = Me.Width - 20
            frmZakres.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Kopie" Then
            frmKopie.Width = Me.Width - 20
            frmKopie.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Spisy" Then
            ' Bazy and Spisy share znajdzTyp's 1210x710 size, so either child becomes 1190x667.
            frmSpisy.Width = Me.Width - 20
            frmSpisy.Height = Me.Height - 100 + 57
        ElseIf Deklar.forma = "Dialog" Then
            ' Dialog and Oprogramie are not resized, only refreshed and raised above the other
            ' child forms.
            Dialog1.Refresh()
            Dialog1.BringToFront()
        ElseIf Deklar.forma = "Oprogramie" Then
            frmOProgramie.Refresh()
            frmOProgramie.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Sets the main window size and Deklar.formTyp from the current chart or screen. Branches are
    ''' tested in order and the first match wins, so frm1 being visible overrides every forma-based
    ''' case below it.
    ''' </summary>
    Public Sub znajdzTyp()
        ' frm1 is tested first, so the forma and horoskop tests further down run only while frm1
        ' is hidden, even if forma names a form listed there.
        If frm1.Visible Then
            ' Returns before anything is set, so the window size, formTyp and formTypOld all keep
            ' their previous values.
            If Deklar.rektkol And Deklar.wyraz1 = "anuluj" Then
                Exit Sub
            ElseIf Not Deklar.zegasp And (Deklar.horoskop = "tranzegar" Or (Deklar.horoskop = "zegar" And Not (Deklar.rektzeg And Deklar.odkryj = "2zegary")) Or Deklar.horoskop = "kontaktzegar") Or (Deklar.horoskop = "biorytmy" And (Deklar.bior = 1 Or Deklar.bior = 3)) Or (Deklar.horoskop = "midpunktyRad" And Deklar.sortuj) Or ((Deklar.horoskop = "horefemer" Or Deklar.lw = "t" Or Deklar.lw = "o" Or Deklar.lw = "j") And Deklar.odkryj = "ciagly") Or ((Deklar.odkryj = "doradixu" Or Deklar.odkryj = "radix") And Deklar.lw = "r" And Deklar.aw = "l") Then
                Me.Width = 810
                Me.Height = 610
                Deklar.formTyp = 0
            ElseIf Deklar.horoskop = "radix" And Deklar.rektkol Then
                Me.Width = 810
                Me.Height = 710
                Deklar.formTyp = 1
            ElseIf Deklar.horoskop = "jonas" Or Deklar.horoskop = "mundoskop" Or Deklar.horoskop = "tmundoskop" Then
                Me.Width = 810
                Me.Height = 730
                Deklar.formTyp = 2
            ElseIf Deklar.okresowe = "t" And Deklar.grafik Then
                Me.Width = 1010
                Me.Height = 730
                Deklar.formTyp = 5
            ElseIf Not Deklar.orient And Deklar.pixY >= 1010 Then
                Me.Width = 810
                Me.Height = 1010
                Deklar.formTyp = 3
            Else
                ' The wide fallback always keeps width 1290; only lw changes its height and
                ' formTyp.
                Me.Width = 1290
                ' CShort(True) is -1 in VB, so when lw is "3" or "v" the height is 610 + 120 = 730
                ' and formTyp below is 7 + 2 = 9. Otherwise the height is 610 and formTyp is 7.
                Me.Height = 610 - 120 * CShort(Deklar.lw = "3" Or Deklar.lw = "v")
                Deklar.formTyp = 7 - 2 * CShort(Deklar.lw = "3" Or Deklar.lw = "v")
            End If
        ElseIf Deklar.horoskop = "menu" Or Deklar.forma = Nothing Then
            Me.Width = 1010
            Me.Height = 710
            Deklar.formTyp = 4
        ElseIf Deklar.forma = "Bazy" Or Deklar.horoskop = "bazy" Or Deklar.forma = "Spisy" Then
            Me.Width = 1210
            Me.Height = 710
            Deklar.formTyp = 6
        ElseIf Deklar.forma = "Osoby" Or Deklar.lw = "x" Then
            Me.Width = 1290
            Me.Height = 737
            Deklar.formTyp = 8
        ElseIf Deklar.forma = "Gwiazdy" Or Deklar.forma = "Arabskie" Then
            Me.Width = 1290
            Me.Height = 730
            Deklar.formTyp = 10
        ElseIf Deklar.forma = "Daneharm" Then
            Me.Width = 1210
            Me.Height = 738
            Deklar.formTyp = 11
        ElseIf Deklar.forma = "Animacja" Then
            Me.Width = 1010
            Me.Height = 683
            Deklar.formTyp = 12
        ElseIf (Deklar.horoskop = "sfera" And Deklar.grafik) Or Deklar.forma = "Sfera" Or Deklar.forma = "Taniec" Then
            Me.Width = 1010
            Me.Height = 738
            Deklar.formTyp = 13
        ElseIf Deklar.forma = "Ustawienia" Then
            Me.Width = 1210
            Me.Height = 710
            Deklar.formTyp = 14
        Else
            Me.Width = 1010
            Me.Height = 710
            Deklar.formTyp = 4
        End If
        ' formTypOld is updated on every path except the early exit above.
        Deklar.formTypOld = Deklar.formTyp
    End Sub

End Class
