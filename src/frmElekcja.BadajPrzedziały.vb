Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmElekcja
	Inherits System.Windows.Forms.Form

	Private Sub badajPrzedziały()
		' Any runtime error, such as an index beyond the array bounds, shows this message and
		' leaves ik unchanged.
		On Error GoTo wyjscie
		
		
		Deklar.k = 0
		If Deklar.jk = 0 Then
			Deklar.ik = 0
			Exit Sub
		End If
		
		Dim i1 As Short
		
		For i As Short = 1 To Deklar.jk
			For i1 = 1 To Deklar.ik
				' Assumes ela is ascending, so no later range can overlap.
				If Deklar.ela(i1) > Deklar.eld(i) Then Exit For
				If Deklar.elb(i1) >= Deklar.elc(i) Then
					Deklar.k = CShort(Deklar.k + 1)
					If Deklar.ela(i1) <= Deklar.elc(i) Then
						If Deklar.eld(i) <= Deklar.elb(i1) Then
							Deklar.elep(Deklar.k) = Deklar.elc(i)
							Deklar.elek(Deklar.k) = Deklar.eld(i)
						Else 
							Deklar.elep(Deklar.k) = Deklar.elc(i)
							Deklar.elek(Deklar.k) = Deklar.elb(i1)
						End If
					Else 
						If Deklar.eld(i) <= Deklar.elb(i1) Then
							Deklar.elep(Deklar.k) = Deklar.ela(i1)
							Deklar.elek(Deklar.k) = Deklar.eld(i)
						Else 
							Deklar.elep(Deklar.k) = Deklar.ela(i1)
							Deklar.elek(Deklar.k) = Deklar.elb(i1)
						End If
					End If
				End If
			Next 
		Next 
		
		'usuń przedziały krótsze niż 0.0002 doby lub 17.28 sekundy
		For i As Short = 1 To Deklar.k
			' The For bound is fixed at loop start, but k shrinks as entries are removed.
			If i > Deklar.k Then Exit For
			If System.Math.Abs(Deklar.elep(i) - Deklar.elek(i)) > 0.0002 Then
				Deklar.ela(i) = CDbl(Deklar.elep(i))
				Deklar.elb(i) = CDbl(Deklar.elek(i))
			Else 
				For i1 = i To CShort(Deklar.k - 1)
					Deklar.elep(i1) = Deklar.elep(i1 + 1)
					Deklar.elek(i1) = Deklar.elek(i1 + 1)
				Next 
				' Re-examine index i, which now holds the shifted next entry.
				i = CShort(i - 1)
				Deklar.k = CShort(Deklar.k - 1)
			End If
		Next 
		
		'usuń powtarzające się przedziały
		For i As Short = 1 To CShort(Deklar.k - 1)
			If i >= Deklar.k Then Exit For
			' Only neighbouring pairs are compared.
			If Deklar.ela(i) = Deklar.ela(i + 1) And Deklar.elb(i) = Deklar.elb(i + 1) Then
				For i1 = CShort(i + 1) To CShort(Deklar.k - 1)
					Deklar.ela(i1) = Deklar.ela(i1 + 1)
					Deklar.elb(i1) = Deklar.elb(i1 + 1)
				Next 
				i = CShort(i - 1)
				Deklar.k = CShort(Deklar.k - 1)
			End If
		Next 
		
		Deklar.ik = Deklar.k
		Exit Sub

wyjscie: 
		VB.MsgBox("Przepełniona tablica pośrednia, zmniejsz zakres czasowy, dodaj poprzedzające elementy analizy lub zmień władztwo, jeśli jest ono aktywne", MsgBoxStyle.Exclamation, "Badanie przedziałów czasowych")
	End Sub
	
	
	Private Sub badajRetro()
		'badanie pierwszego opozniacza na jego przelomie < > <> >< ze względu na to ze mozemy miec do czynienia z krótkim lub następuje juz po raz drugi i trzeci w ciągu doby
		'bada retro pierw momentu zmiany na zwykłym kroku 1 dzień dokładność 0.5 doby, potem 1/48 doby (pół godziny) , potem 1/1440 doby (1 minuta)
		
		'pierwszy krok badania - dokładność 0,5 doby
		Dim jds As Double = Deklar.jd - 2451545 'obowiązuje dziesiętne JL 2000
		Dim x0 As Double
		Dim x As Double
		Dim lreto As Integer
		Dim julx As Double = jds
		
		Do While julx <= jds + 2
			Deklar.jd = julx + 2451545 'obowiązuje dziesiętne JL 2000
			'wywolaj pelniejszy wariant
			Proced.pozycje2(CByte(Deklar.h1), 0)
			If julx = jds Then
				x0 = Deklar.s(Deklar.h1)
			Else 
				x = Deklar.s(Deklar.h1)
				' CShort(True) is -1, so negating it gives lreto = 1 when the longitude decreased
				' since the last sample, and 0 otherwise.
				lreto = -CShort(x < x0)
				' A jump of over 60 degrees means the longitude wrapped past 0/360, so the
				' direction read from the raw comparison is inverted.
				If Math.Abs(x0 - x) > 60 Then lreto = 1 - lreto
				If lreto <> Deklar.k2 Then
					' Steps back one day, two half-day samples, so the finer scan starts before
					' the change.
					jds = julx - 1
					Exit Do
				End If
				x0 = x
			End If
			julx = julx + 0.5
		Loop 
		
		' If no change is found within two days, jd keeps the last sampled time.
		If lreto <> Deklar.k2 Then
			' badanie pierwszego opozniacza drugi krok badania dokladnosci retroprzejscia - dokladnosc 1/48 doby
			julx = jds
			
			Do While julx <= jds + 1
				Deklar.jd = julx + 2451545
				'wywolaj pelniejszy wariant
				Proced.pozycje2(CByte(Deklar.h1), 0)
				If julx = jds Then
					x0 = Deklar.s(Deklar.h1)
				Else 
					x = Deklar.s(Deklar.h1)
					lreto = -CShort(x < x0)
					If Math.Abs(x0 - x) > 60 Then lreto = 1 - lreto
					If lreto <> Deklar.k2 Then
						' Steps back 1/24 day, two half-hour samples, for the same reason.
						jds = julx - 1 / 24
						Exit Do
					End If
					x0 = x
				End If
				julx = julx + 1 / 48
			Loop 
			
			'badanie pierwszego opozniacza trzeci krok badania dokladnosci retroprzejscia - dokladnosc 1/1440 doby
			julx = jds
			
			Do While julx <= jds + 1 / 24
				Deklar.jd = julx + 2451545
				'wywolaj pelniejszy wariant
				Proced.pozycje2(CByte(Deklar.h1), 0)
				If julx = jds Then
					x0 = Deklar.s(Deklar.h1)
				Else 
					x = Deklar.s(Deklar.h1)
					lreto = -CShort(x < x0)
					If Math.Abs(x0 - x) > 60 Then lreto = 1 - lreto
					If lreto <> Deklar.k2 Then
						' CShort(True) is -1, so when k2 = 1 the result is moved one minute
						' earlier.
						Deklar.jd = julx + 2451545 + 1 / 1440 * CShort(Deklar.k2 = 1)
						Exit Do
					End If
					x0 = x
				End If
				julx = julx + 1 / 1440
			Loop 
		End If
	End Sub
End Class
