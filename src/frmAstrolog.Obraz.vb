' Prints or saves an image of the current horoscope or form. imgDruk_Click sends it to the default
' printer, and writes a PDF file instead when that printer's name contains "pdf" and zapisPDF is
' set. mnuObraz_Click saves a bitmap of the form as PNG or BMP. ObrazOLd first looks for any
' installed PDF printer and falls back to saving a bitmap. The print paths force atrament to black
' and set the shared flags pdf, drukuj, drukujPoziom and lupka before Print; they clear the flags
' and restore the saved lupka and atrament afterwards.
Imports System.Drawing.Printing

Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Private Sub imgDruk_Click(sender As Object, e As EventArgs) Handles imgDruk.Click
        Dim Drukarka As String = frm1.PrintDocument1.PrinterSettings.PrinterName
        Dim Dodruku As String = DefaultPrintername()
        Dim LupkaT As Boolean = lupka
        Dim atramentT As Color = atrament
        atrament = Color.Black
        pdf = False
        drukuj = False
        drukujPoziom = False
        kopiaAkt = 0
        ' A case-insensitive scan of every 3-character window for "pdf". For "Writer PDF" (10
        ' chars), i runs 1..8 and matches at 8. Names shorter than 3 characters give an empty
        ' range, so pdf stays False.
        For i As Short = 1 To Len(Dodruku) - 2
            wyraz = Mid(Dodruku, i, 3)
            If LCase(wyraz) = "pdf" Then
                pdf = True
                Exit For
            End If
        Next
        If forma = "Frm1" Then
            If pdf And zapisPDF Then sciezkaPDF()
            ' VB's And binds tighter than Or, so this reads lupka Or ((okresowe = "t") And
            ' grafik). Magnified output, or a periodic chart with grafik on, prints in landscape.
            drukuj = Not lupka
            drukujPoziom = lupka Or (okresowe = "t") And grafik
            With frm1.PrintDocument1
                .PrinterSettings.PrinterName = Dodruku
                .PrinterSettings.DefaultPageSettings.Landscape = lupka Or (okresowe = "t") And grafik
                If pdf And zapisPDF Then
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    ' PrintToFile is switched off again so that later prints on this shared
                    ' document go to the printer rather than the file.
                    .PrinterSettings.PrintToFile = False
                    MsgBox("Obraz horoskopu zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Drukarka domyślna " & Dodruku & " - zapis do pliku PDF ")
                Else
                    .PrintController = New System.Drawing.Printing.StandardPrintController()
                    ' This takes the dialog's PrinterSettings object, so the printer name and
                    ' Landscape are set on it again.
                    .PrinterSettings = frm1.PrintDialog1.PrinterSettings
                    .PrinterSettings.PrinterName = Dodruku
                    .PrinterSettings.DefaultPageSettings.Landscape = lupka Or (okresowe = "t") And grafik
                    .Print()
                End If
            End With
        Else
            ' The file name comes from formDruk. For example, formDruk "Tabela" gives StartupPath
            ' & "/Obrazy_pdf/Tabela.pdf".
            If zapisPDF Then sciezynka = Application.StartupPath & "/Obrazy_pdf/" & formDruk & ".pdf"
            frmDruk.PrintDocument1.PrinterSettings.PrinterName = Dodruku
            With frmDruk.PrintDocument1
                .PrinterSettings.PrinterName = Dodruku
                ' Forms other than Frm1 always print in portrait, whatever lupka or okresowe hold.
                .PrinterSettings.DefaultPageSettings.Landscape = False
                .PrintController = New System.Drawing.Printing.StandardPrintController()
                If pdf And zapisPDF Then
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    .PrinterSettings.PrintToFile = False
                    MsgBox("Obraz formularza zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Drukarka domyślna " & Dodruku & " - zapis do pliku PDF ")
                Else
                    .PrintController = New System.Drawing.Printing.StandardPrintController()
                    ' As in the Frm1 branch, the dialog's settings object replaces the current
                    ' one, so the printer name and orientation are set again after it.
                    .PrinterSettings = frmDruk.PrintDialog1.PrinterSettings
                    .PrinterSettings.PrinterName = Dodruku
                    .PrinterSettings.DefaultPageSettings.Landscape = False
                    .Print()
                End If
            End With
        End If
        ' Flags are cleared on every path after Print returns, so later repaints aren't treated as
        ' print passes.
        drukuj = False : pdf = False : drukujPoziom = False
        lupka = LupkaT : atrament = atramentT
    End Sub

    Private Sub mnuObraz_Click(sender As Object, e As EventArgs) Handles mnuObraz.Click
        Dim Obraz As Bitmap = GetDecoratedFormImage()
        pdf = False
        kopiaAkt = 0
        If zapisPDF Then
            sciezkaPDF()
            ' For Frm1 the last 4 characters (the extension) are cut off first, for example
            ' "…\Obraz.pdf" becomes "…\Obraz" and then "…\Obraz.png". For other forms, ".png" is
            ' appended without trimming.
            If forma = "Frm1" Then sciezynka = Mid(sciezynka, 1, Len(sciezynka) - 4)
            sciezynka = sciezynka & ".png"
            Obraz.Save(sciezynka, System.Drawing.Imaging.ImageFormat.Png)
            MsgBox("Obraz zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis obrazu")
        Else
            nazwaPliku = Application.StartupPath & "\Obrazy\Obraz"
            With frm1
                .SaveFileDialog1.Filter = "mapa bitowa (*.png)|*.png|(*.bmp)|*.bmp"
                .SaveFileDialog1.InitialDirectory = Application.StartupPath & "\Obrazy\"
                .SaveFileDialog1.FileName = nazwaPliku
                If .SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The format is chosen only by the last three characters of the chosen name.
                    ' Anything not ending in "png" is written as BMP.
                    If Strings.Right(.SaveFileDialog1.FileName, 3) = "png" Then
                        Obraz.Save(.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Else
                        Obraz.Save(.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    End If
                End If
            End With
        End If
        Obraz.Dispose()
    End Sub

    Private Sub ObrazOLd()
        Dim LupkaT As Boolean = lupka
        Dim atramentT As Color = atrament
        Dim DoDruku As String
        Dim DefDrukarka As String = DefaultPrintername()
        Dim Drukarka As String = frm1.PrintDocument1.PrinterSettings.PrinterName
        DoDruku = frm1.PrintDocument1.PrinterSettings.PrinterName
        atrament = Color.Black
        drukuj = False : pdf = False : drukujPoziom = False
        ' When frm1 is hidden there is nothing to print from it, so the user is only asked for a
        ' bitmap file.
        If frm1.Visible = False Then
            With frm1
                .SaveFileDialog1.Filter = "mapa bitowa (*.bmp)|*.bmp|(*.png)|*.png"
                .SaveFileDialog1.InitialDirectory = Application.StartupPath & "\Obrazy\"
                .SaveFileDialog1.FileName = "Obraz"
                If .SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    Dim Obraz As Bitmap = GetDecoratedFormImage()

                    If Strings.Right(.SaveFileDialog1.FileName, 3) = "bmp" Then
                        Obraz.Save(.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Else
                        Obraz.Save(.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    End If
                End If
            End With
        Else
            ' The currently selected printer is checked first. It is used as is if its name
            ' contains "pdf".
            For i As Short = 1 To Len(Drukarka) - 2
                If LCase(Mid(Drukarka, i, 3)) = "pdf" Then
                    DoDruku = Drukarka
                    pdf = True
                    Exit For
                End If
            Next
            If Not pdf Then
                ' Drukarka is reused as the loop variable, so after the search it holds the last
                ' printer examined.
                For Each Drukarka In PrinterSettings.InstalledPrinters
                    For i As Short = 1 To Len(Drukarka) - 2
                        If LCase(Mid(Drukarka, i, 3)) = "pdf" Then
                            ' The offer to make the printer the default appears only when the
                            ' found PDF printer differs from the system default.
                            If Drukarka <> DefDrukarka Then
                                If MsgBox("Znaleziono drukarkę PDF, czy chcesz ustawić ją jako domyslną aby zapisywać obrazy horoskopów w lepszym jakościowo formacie pdf ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zmiana drukarki PDF na domyślną") = MsgBoxResult.Yes Then
                                    SetDefaultPrinter(Drukarka)
                                End If
                            End If
                            DoDruku = Drukarka
                            pdf = True
                            Exit For
                        End If
                    Next
                    ' Exits the outer loop as well once a match is found, so the first PDF printer
                    ' in InstalledPrinters wins.
                    If pdf Then Exit For
                Next
            End If
            drukuj = True
            ' In a single-line If, every colon-separated statement is conditional. Magnification
            ' is turned off and all three scales reset to 1 only when lupka was on.
            If lupka Then lupka = False : skalaX = 1 : skalaY = 1 : skalaF = 1
            ' A PDF file is written only when a PDF printer was found and zapisPDF is set. A PDF
            ' printer without zapisPDF prints normally below.
            If pdf And zapisPDF Then
                sciezkaPDF()
                With frm1.PrintDocument1
                    .PrinterSettings.PrinterName = DoDruku
                    .PrinterSettings.DefaultPageSettings.Landscape = (okresowe = "t") And grafik
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    .PrinterSettings.PrintToFile = False
                    MsgBox("Wykreślony obraz zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF")
                End With
            Else
                If pdf Then
                    With frm1.PrintDocument1
                        .PrinterSettings.PrinterName = DoDruku
                        .PrinterSettings.DefaultPageSettings.Landscape = (okresowe = "t") And grafik
                        .PrintController = New System.Drawing.Printing.StandardPrintController()
                        .PrinterSettings = frm1.PrintDialog1.PrinterSettings
                        .PrinterSettings.PrinterName = DoDruku
                        .PrinterSettings.DefaultPageSettings.Landscape = (okresowe = "t") And grafik
                        .PrinterSettings.PrintFileName = Application.StartupPath & "\Obrazy_pdf\Obraz"
                        .Print()
                    End With
                Else
                    ' Reached only when neither the selected printer nor any installed printer has
                    ' "pdf" in its name.
                    MsgBox("Nie znaleziono drukarki do PDF. Horoskop zostanie zapisany jako mapa bitowa" & vbCrLf & "Aby skorzystać z lepszej jakości obrazu zainstaluj drukarkę do PDF ", MsgBoxStyle.Exclamation, "Wybór jakości wydruku")
                    nazwaPliku = "Obraz"
                    With frm1
                        .SaveFileDialog1.Filter = "mapa bitowa (*.bmp)|*.bmp"
                        .SaveFileDialog1.InitialDirectory = Application.StartupPath & "\Obrazy"
                        .SaveFileDialog1.FileName = nazwaPliku
                        If .SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            Dim Obraz As Bitmap = GetDecoratedFormImage()

                            ' Saves as BMP when the name ends in "bmp", otherwise as PNG, although
                            ' the filter offers only BMP.
                            If Strings.Right(.SaveFileDialog1.FileName, 3) = "bmp" Then
                                Obraz.Save(.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                            Else
                                Obraz.Save(.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                            End If
                        End If
                    End With
                End If
            End If
        End If
        ' Restores state the same way as imgDruk_Click, so either path leaves the flags cleared.
        drukuj = False : drukujPoziom = False : pdf = False
        atrament = atramentT : lupka = LupkaT
    End Sub

End Class
