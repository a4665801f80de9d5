' Converts the fixed-length record files in the osoby folder beside the executable from older
' record sizes to the current ones, in place. Each pass picks files by name and by a byte length
' that is a whole, nonzero multiple of the old record size but not of the new one. It reads them
' record by record through a random-access handle, maps the fields into the new structure, writes
' them to a work file and copies that file over the original. Both routines share the module-level
' handles osobyNum and osobyNum1 and the counters zet and zet0, and set each handle back to 0 once
' it is closed. konwertuj267 also recreates .dat, Horarne.txt and Projekt.txt from their .old
' copies when those are missing or empty.
Option Explicit On
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Media
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Environment

Partial Module Proced
    ''' <summary>
    ''' Upgrades 267-byte person records to 270 bytes, then hour and project files, and restores
    ''' main files from .old copies between passes.
    ''' </summary>
    Public Sub konwertuj267()
        Dim sciezka, dep As String
        Dim tabplikow() As String
        ' Directory.GetFiles throws if the folder is missing. The list is taken once and reused by
        ' every loop below, so files created later in this routine are not visited.
        sciezka = Application.StartupPath & "\osoby"
        tabplikow = Directory.GetFiles(sciezka)
        ' Handles left open elsewhere are closed first so the files can be reopened and
        ' overwritten; the module treats 0 as a closed handle.
        If osobyNum > 0 Then FileClose(osobyNum)
        If osobyNum1 > 0 Then FileClose(osobyNum1)
        For Each dep In tabplikow
            ' stara wersja danych
            zet = FileLen(dep) / 267
            zet0 = FileLen(dep) / 270
            ' Only .dat and .old files qualify, and zet > 0 skips empty files. The last clause
            ' skips lengths that are multiples of both sizes, such as 24030 bytes, treating them
            ' as already converted.
            If (LCase(Path.GetExtension(dep)) = ".dat" Or LCase(Path.GetExtension(dep)) = ".old") And zet = Int(zet) And zet > 0 And Not (zet0 = Int(zet0) And zet0 > 0) Then
                'Otwarcie plików,zapis danych w nowym formacie
                osobyNum = FreeFile()
                ' With a record length of 267, FileGet reads record i, counted from 1, at byte
                ' offset (i-1)*267.
                FileOpen(osobyNum, dep, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 267)

                osobyNum1 = FreeFile()
                ' The work file roboczy.dat beside the executable receives the 270-byte records
                ' and is deleted after each conversion, so the next file starts from a fresh one.
                FileOpen(osobyNum1, Application.StartupPath & "\roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
                ' zet is whole here, so each old record is read once and written at the same
                ' record number.
                For i As Integer = 1 To zet
                    FileGet(osobyNum, OsobyOld1, i)
                    ' A space is appended to the surname, and the other fields are copied one to
                    ' one.
                    Osoby.nazwisko = OsobyOld1.nazwisko & " "
                    Osoby.imie = OsobyOld1.imie
                    Osoby.rokur = OsobyOld1.rokur
                    Osoby.miesiacur = OsobyOld1.miesiacur
                    Osoby.dzienur = OsobyOld1.dzienur
                    Osoby.godzinaur = OsobyOld1.godzinaur
                    Osoby.minutyur = OsobyOld1.minutyur
                    ' No seconds are read from the old record, so every converted birth time gets
                    ' seconds of 00.
                    Osoby.sekundyur = "00"
                    Osoby.miasto = OsobyOld1.miasto
                    Osoby.panstwo = OsobyOld1.panstwo
                    Osoby.stopnieDlug = OsobyOld1.stopnieDlug
                    Osoby.minutyDlug = OsobyOld1.minutyDlug
                    Osoby.dlugGeog = OsobyOld1.dlugGeog
                    Osoby.stopnieSzer = OsobyOld1.stopnieSzer
                    Osoby.minutySzer = OsobyOld1.minutySzer
                    Osoby.szerGeog = OsobyOld1.szerGeog
                    Osoby.strefa = OsobyOld1.strefa
                    Osoby.plec = OsobyOld1.plec
                    Osoby.slonce = OsobyOld1.slonce
                    Osoby.ksiezyc = OsobyOld1.ksiezyc
                    Osoby.merkury = OsobyOld1.merkury
                    Osoby.wenus = OsobyOld1.wenus
                    Osoby.mars = OsobyOld1.mars
                    Osoby.ceres = OsobyOld1.ceres
                    Osoby.jowisz = OsobyOld1.jowisz
                    Osoby.saturn = OsobyOld1.saturn
                    Osoby.uran = OsobyOld1.uran
                    Osoby.neptun = OsobyOld1.neptun
                    Osoby.pluton = OsobyOld1.pluton
                    Osoby.eris = OsobyOld1.eris
                    Osoby.wezel = OsobyOld1.wezel
                    Osoby.lilith = OsobyOld1.lilith
                    Osoby.chiron = OsobyOld1.chiron
                    Osoby.dom1 = OsobyOld1.dom1
                    Osoby.dom2 = OsobyOld1.dom2
                    Osoby.dom3 = OsobyOld1.dom3
                    Osoby.dom4 = OsobyOld1.dom4
                    Osoby.dom5 = OsobyOld1.dom5
                    Osoby.dom6 = OsobyOld1.dom6
                    Osoby.sysdom = OsobyOld1.sysdom
                    Osoby.koment = OsobyOld1.koment
                    Osoby.uni = OsobyOld1.uni
                    FilePut(osobyNum1, Osoby, i)
                Next
                ' Both handles are closed and reset before the copy, so the work file is complete
                ' on disk and the source is no longer held open.
                FileClose(osobyNum)
                osobyNum = 0
                FileClose(osobyNum1)
                osobyNum1 = 0
                If LCase(Path.GetExtension(dep)) = ".dat" Or LCase(Path.GetExtension(dep)) = ".old" Then
                    ' FileCopy overwrites the original with the converted data, which keeps its
                    ' name and extension; the work file is then removed.
                    FileCopy(Application.StartupPath & "\roboczy.dat", dep)
                    Kill(Application.StartupPath & "\roboczy.dat")
                End If
            End If
        Next
        wyraz1 = Nothing
        wyraz2 = Nothing
        'Zabieg by nie zginęły dane w głównym pliku jednorazowo rozbudowany do dnia dzisiejszego
        For Each dep In tabplikow
            ' The length is read again here, so a .old file converted in the loop above now passes
            ' the 270-byte test.
            zet0 = FileLen(dep) / 270
            If LCase(Path.GetExtension(dep)) = ".old" And zet0 = Int(zet0) And zet0 > 0 Then
                ' A .old file recreates the .dat of the same base name only when neither that .dat
                ' nor a .da file of that name exists.
                If Not File.Exists(sciezka & "\" & Path.GetFileNameWithoutExtension(dep) & ".dat") And Not File.Exists(sciezka & "\" & Path.GetFileNameWithoutExtension(dep) & ".da") Then
                    FileCopy(sciezka & "\" & Path.GetFileNameWithoutExtension(dep) & ".old", sciezka & "\" & Path.GetFileNameWithoutExtension(dep) & ".dat")
                ElseIf File.Exists(sciezka & "\" & Path.GetFileNameWithoutExtension(dep) & ".dat") AndAlso FileLen(sciezka & "\" & Path.GetFileNameWithoutExtension(dep) & ".dat") = 0 Then
                    ' An existing but empty .dat is also filled from the .old copy. A nonempty
                    ' .dat is left untouched by this step.
                    FileCopy(sciezka & "\" & Path.GetFileNameWithoutExtension(dep) & ".old", sciezka & "\" & Path.GetFileNameWithoutExtension(dep) & ".dat")
                End If
            End If
        Next
        For Each dep In tabplikow
            ' stara wersja danych Horarnych
            zet = FileLen(dep) / 178
            ' Hour files use the same size test with 178 and 179 bytes. For example, 1780 bytes
            ' gives ten old records, which become 1790 bytes.
            zet0 = FileLen(dep) / 179
            ' Only horarne.txt or horarne.old in the osoby folder match. The whole path is
            ' compared in lower case, so it relies on GetFiles returning paths that start with
            ' sciezka.
            If (LCase(dep) = LCase(sciezka & "\horarne.txt") Or LCase(dep) = LCase(sciezka & "\horarne.old")) And zet = Int(zet) And zet > 0 And Not (zet0 = Int(zet0) And zet0 > 0) Then
                'Otwarcie plików,zapis danych w nowym formacie
                osobyNum = FreeFile()
                FileOpen(osobyNum, dep, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 178)

                osobyNum1 = FreeFile()
                ' The hour and project passes both use roboczy.txt as the work file. This works
                ' because each conversion deletes it before the next one opens it.
                FileOpen(osobyNum1, Application.StartupPath & "\roboczy.txt", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 179)
                For i As Integer = 1 To zet
                    FileGet(osobyNum, HorarneOld, i)
                    Horarne.rok = HorarneOld.rok
                    Horarne.miesiac = HorarneOld.miesiac
                    Horarne.dzien = HorarneOld.dzien
                    Horarne.godzina = HorarneOld.godzina
                    Horarne.minuty = HorarneOld.minuty
                    ' As with person records, no seconds come from the old record, so they are set
                    ' to 00.
                    Horarne.sekundy = "00"
                    Horarne.miejscowosc = HorarneOld.miejscowosc
                    Horarne.panstwo = HorarneOld.panstwo
                    Horarne.stopnieDlug = HorarneOld.stopnieDlug
                    Horarne.minutyDlug = HorarneOld.minutyDlug
                    Horarne.dlugoscGeog = HorarneOld.dlugoscGeog
                    Horarne.stopnieSzer = HorarneOld.stopnieSzer
                    Horarne.minutySzer = HorarneOld.minutySzer
                    Horarne.szerokoscGeog = HorarneOld.szerokoscGeog
                    Horarne.strefa = HorarneOld.strefa
                    Horarne.sysdom = HorarneOld.sysdom
                    Horarne.pytanie = HorarneOld.pytanie
                    FilePut(osobyNum1, Horarne, i)
                Next
                FileClose(osobyNum)
                osobyNum = 0
                FileClose(osobyNum1)
                osobyNum1 = 0
                ' The converted hour data replaces the original file, and the work file is
                ' removed.
                If LCase(Path.GetExtension(dep)) = ".txt" Or LCase(Path.GetExtension(dep)) = ".old" Then
                    FileCopy(Application.StartupPath & "\roboczy.txt", dep)
                    Kill(Application.StartupPath & "\roboczy.txt")
                End If
            End If
        Next
        ' Horarne.txt is recreated from Horarne.old when it is missing or empty. Here any nonempty
        ' Horarne.old qualifies, with no record-size test.
        If File.Exists(sciezka & "\Horarne.old") Then
            zet0 = FileLen(sciezka & "\Horarne.old")
            If zet0 = Int(zet0) And zet0 > 0 Then
                If Not File.Exists(sciezka & "\Horarne.txt") Then
                    FileCopy(sciezka & "\Horarne.old", sciezka & "\Horarne.txt")
                ElseIf FileLen(sciezka & "\Horarne.txt") = 0 Then
                    FileCopy(sciezka & "\Horarne.old", sciezka & "\Horarne.txt")
                End If
            End If
        End If

        For Each dep In tabplikow
            ' Project records grow from 180 to 182 bytes. 1800 bytes gives ten old records, while
            ' lengths that are multiples of both sizes, such as 16380, are skipped.
            zet = FileLen(dep) / 180
            zet0 = FileLen(dep) / 182
            If (LCase(dep) = LCase(sciezka & "\projekt.txt") Or LCase(dep) = LCase(sciezka & "\projekt.old")) And zet = Int(zet) And zet > 0 And Not (zet0 = Int(zet0) And zet0 > 0) Then
                'Otwarcie plików,zapis danych w nowym formacie
                osobyNum = FreeFile()
                FileOpen(osobyNum, dep, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 180)

                osobyNum1 = FreeFile()
                FileOpen(osobyNum1, Application.StartupPath & "\roboczy.txt", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 182)
                For i As Integer = 1 To zet
                    FileGet(osobyNum, ProjektOld, i)
                    Projekt.rok = ProjektOld.rok
                    Projekt.miesiac = ProjektOld.miesiac
                    Projekt.dzien = ProjektOld.dzien
                    Projekt.godzina = ProjektOld.godzina
                    Projekt.minuty = ProjektOld.minuty
                    ' Seconds are again set to 00, because the old project record supplies none.
                    Projekt.sekundy = "00"
                    Projekt.miejscowosc = ProjektOld.miejscowosc
                    Projekt.planeta1 = ProjektOld.planeta1
                    Projekt.planeta2 = ProjektOld.planeta2
                    Projekt.planeta3 = ProjektOld.planeta3
                    Projekt.planeta4 = ProjektOld.planeta4
                    Projekt.planeta5 = ProjektOld.planeta5
                    Projekt.planeta6 = ProjektOld.planeta6
                    Projekt.planeta7 = ProjektOld.planeta7
                    Projekt.planeta8 = ProjektOld.planeta8
                    Projekt.planeta9 = ProjektOld.planeta9
                    Projekt.planeta10 = ProjektOld.planeta10
                    Projekt.planeta11 = ProjektOld.planeta11
                    Projekt.planeta12 = ProjektOld.planeta12
                    Projekt.dom1 = ProjektOld.dom1
                    Projekt.dom2 = ProjektOld.dom2
                    Projekt.dom3 = ProjektOld.dom3
                    Projekt.dom4 = ProjektOld.dom4
                    Projekt.dom5 = ProjektOld.dom5
                    Projekt.dom6 = ProjektOld.dom6
                    Projekt.ir = ProjektOld.ir
                    Projekt.ip = ProjektOld.ip
                    FilePut(osobyNum1, Projekt, i)
                Next
                FileClose(osobyNum)
                osobyNum = 0
                FileClose(osobyNum1)
                osobyNum1 = 0
                ' The converted project data replaces the original file, and the shared work file
                ' is removed.
                If LCase(Path.GetExtension(dep)) = ".txt" Or LCase(Path.GetExtension(dep)) = ".old" Then
                    FileCopy(Application.StartupPath & "\roboczy.txt", dep)
                    Kill(Application.StartupPath & "\roboczy.txt")
                End If
            End If
        Next
        ' Projekt.txt is recreated from a nonempty Projekt.old when it is missing, or overwritten
        ' when it is empty.
        If File.Exists(sciezka & "\Projekt.old") Then
            zet0 = FileLen(sciezka & "\Projekt.old")
            If zet0 = Int(zet0) And zet0 > 0 Then
                If Not File.Exists(sciezka & "\Projekt.txt") Then
                    FileCopy(sciezka & "\Projekt.old", sciezka & "\Projekt.txt")
                    Exit Sub
                ElseIf FileLen(sciezka & "\Projekt.txt") = 0 Then
                    FileCopy(sciezka & "\Projekt.old", sciezka & "\Projekt.txt")
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Upgrades 269-byte person records in .dat and .old files to 270 bytes. It uses the same size
    ''' test and work file as konwertuj267, but has no restore, hour or project passes.
    ''' </summary>
    Public Sub konwertuj269()
        Dim sciezka, dep As String
        Dim tabplikow() As String
        sciezka = Application.StartupPath & "\osoby"
        tabplikow = Directory.GetFiles(sciezka)
        If osobyNum > 0 Then FileClose(osobyNum)
        If osobyNum1 > 0 Then FileClose(osobyNum1)
        For Each dep In tabplikow
            ' A file of 2690 bytes gives zet 10 and zet0 about 9.96, so it becomes ten 270-byte
            ' records totalling 2700 bytes. Multiples of both sizes, such as 72630 bytes, are
            ' skipped.
            zet = FileLen(dep) / 269
            zet0 = FileLen(dep) / 270
            If (LCase(Path.GetExtension(dep)) = ".dat" Or LCase(Path.GetExtension(dep)) = ".old") And zet = Int(zet) And zet > 0 And Not (zet0 = Int(zet0) And zet0 > 0) Then
                'Otwarcie plików,zapis danych w nowym formacie
                osobyNum = FreeFile()
                ' A record length of 269 makes FileGet read record i from byte offset (i-1)*269.
                FileOpen(osobyNum, dep, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 269)
                osobyNum1 = FreeFile()
                FileOpen(osobyNum1, Application.StartupPath & "\roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 270)
                For i As Integer = 1 To zet
                    FileGet(osobyNum, OsobyOld2, i)
                    ' The surname again gets a trailing space. Unlike the 267-byte layout, the
                    ' seconds are carried over from the old record.
                    Osoby.nazwisko = OsobyOld2.nazwisko & " "
                    Osoby.imie = OsobyOld2.imie
                    Osoby.rokur = OsobyOld2.rokur
                    Osoby.miesiacur = OsobyOld2.miesiacur
                    Osoby.dzienur = OsobyOld2.dzienur
                    Osoby.godzinaur = OsobyOld2.godzinaur
                    Osoby.minutyur = OsobyOld2.minutyur
                    Osoby.sekundyur = OsobyOld2.sekundyur
                    Osoby.miasto = OsobyOld2.miasto
                    Osoby.panstwo = OsobyOld2.panstwo
                    Osoby.stopnieDlug = OsobyOld2.stopnieDlug
                    Osoby.minutyDlug = OsobyOld2.minutyDlug
                    Osoby.dlugGeog = OsobyOld2.dlugGeog
                    Osoby.stopnieSzer = OsobyOld2.stopnieSzer
                    Osoby.minutySzer = OsobyOld2.minutySzer
                    Osoby.szerGeog = OsobyOld2.szerGeog
                    Osoby.strefa = OsobyOld2.strefa
                    Osoby.plec = OsobyOld2.plec
                    Osoby.slonce = OsobyOld2.slonce
                    Osoby.ksiezyc = OsobyOld2.ksiezyc
                    Osoby.merkury = OsobyOld2.merkury
                    Osoby.wenus = OsobyOld2.wenus
                    Osoby.mars = OsobyOld2.mars
                    Osoby.ceres = OsobyOld2.ceres
                    Osoby.jowisz = OsobyOld2.jowisz
                    Osoby.saturn = OsobyOld2.saturn
                    Osoby.uran = OsobyOld2.uran
                    Osoby.neptun = OsobyOld2.neptun
                    Osoby.pluton = OsobyOld2.pluton
                    Osoby.eris = OsobyOld2.eris
                    Osoby.wezel = OsobyOld2.wezel
                    Osoby.lilith = OsobyOld2.lilith
                    Osoby.chiron = OsobyOld2.chiron
                    Osoby.dom1 = OsobyOld2.dom1
                    Osoby.dom2 = OsobyOld2.dom2
                    Osoby.dom3 = OsobyOld2.dom3
                    Osoby.dom4 = OsobyOld2.dom4
                    Osoby.dom5 = OsobyOld2.dom5
                    Osoby.dom6 = OsobyOld2.dom6
                    Osoby.sysdom = OsobyOld2.sysdom
                    Osoby.koment = OsobyOld2.koment
                    Osoby.uni = OsobyOld2.uni
                    ' Record i of the work file matches record i of the source, so record order
                    ' and count are kept.
                    FilePut(osobyNum1, Osoby, i)
                Next
                ' Closing and zeroing both handles lets the copy below overwrite the source and
                ' keeps the shared handles in their closed state.
                FileClose(osobyNum)
                osobyNum = 0
                FileClose(osobyNum1)
                osobyNum1 = 0
                If LCase(Path.GetExtension(dep)) = ".dat" Or LCase(Path.GetExtension(dep)) = ".old" Then
                    ' The original file is overwritten with the 270-byte data, and the work file
                    ' is deleted.
                    FileCopy(Application.StartupPath & "\roboczy.dat", dep)
                    Kill(Application.StartupPath & "\roboczy.dat")
                End If
            End If
        Next

    End Sub
End Module
