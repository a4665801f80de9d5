' Draws the body markers and their labels for one ring of the magnified chart onto the given
' Graphics, then draws either fixed-star labels or numbered-point labels around the outside. Form
' fields drive all of it. typ and nrkol choose which position array (s1, s2, s3 or pa) and which
' radius are used. horoskop and the wys… flags decide which indices are skipped. mx, ny, barwa,
' grubosc and gumuj are set as fields before each drawing helper is called. Labels of close bodies
' are pushed inward by a collision level a(i), and outer labels are placed through a local
' occupancy grid so they do not overlap.
Option Strict Off
Option Explicit On
Partial Public Class frmLupa
	Inherits System.Windows.Forms.Form
	
	Private Sub rysujPlanetyLupa(ByVal graph As Drawing.Graphics)
        Dim kat1 As Double
        Dim kat2 As Double
        Dim dlug As Integer
        Dim zam, ok As Boolean
		' Occupancy grid for the outer labels, indexed (row, column) with rows 0 to 90 and columns
		' 0 to 140. In the middle rows, columns 0, 1 and 2 are used as per-row slot flags instead
		' of real columns.
		Dim zajete(90, 140) As Boolean
        ' Length in cells of the first right-side label placed in each row, so that a second label
        ' in the same row can start after it.
        Dim zajeteIk(90) As Integer
        Dim i, k As Short
        Dim j As Integer

		' The rotation offset goes to stb for typ 1 and to esb otherwise. Both are 90 minus the
		' first entry of xx1 or xx2, and that entry is zeroed first when bezdom2 is "t".
		If typ = 1 Then 
			stb = 90 - xx1(1)
		Else
			If bezdom2 = "t" Then xx2(1) = 0
			esb = 90 - xx2(1)
		End If

		' sk is the difference between entries 2 and 1 of the array that the later branches use
		' for this typ and nrkol.
		If typ = 1 Or (typ > 1 And nrkol = 0) Then 
			sk = s1(2) - s1(1)
		ElseIf typ = 4 And nrkol = 2 Then 
			sk = s3(2) - s3(1)
		Else 
			sk = s2(2) - s2(1)
		End If
		' Int floors, so this maps sk into [0, 360). For example, -30 gives Int(-0.083) = -1 and
		' becomes 330, while 400 becomes 40.
		sk = sk - 360 * Int(sk / 360)
		
		' These are the starting label radii. m5 and n5 are reassigned inside the loop, so later
		' iterations read the values left by the previous label.
		m5 = o3 - 7
		n5 = o3 - 6
		
		' Copies entry 20 into slot 0 so that index 0 mirrors index 20.
		s1(0) = s1(20)
		s2(0) = s2(20)
		
        ' With Option Strict Off, True counts as -1, so the bound is 20 + 14 * (-1) = 6 for a
        ' "planetoidy" chart on ring 0. In every other case the bound is 20.
        For i = 1 To 20 + 14 * (Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" And nrkol = 0)
			' Indices 13, 14 and 19 to 20 are dropped entirely when the bezdom flag of the current
			' ring (nrkol 0, 1 or 2) is "t".
			If Not (((i = 13) Or (i = 14) Or (i > 18)) And ((bezdom1 = "t" And nrkol = 0) Or (bezdom2 = "t" And nrkol = 1) Or (bezdom3 = "t" And nrkol = 2))) Then
				If Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" And nrkol = 0 Then 
					' In the "planetoidy" ring-0 view the positions come from pa, and an entry
					' equal to 1000 is skipped.
					If pa(i) = 1000 Then Continue For
				ElseIf (horoskop = "antiscia" And ((i > 8 And i < 13) Or (i = 16) Or (i = 17) Or (i = 19))) Or (horoskop = "planetoidy" And nrkol = 1 And (i = 6 Or i = 12 Or i = 17)) Or (i = 6 And Not wysCer) Or (i = 12 And Not wysEri) Or (i = 16 And Not wysCzK) Or (i = 17 And Not wysChi) Or (i = 19 And Not wysVtx) Or (i = 20 And Not wysPkt And Not (Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Or horoskop = "horarna")) Or (((i = 6) Or (i = 11) Or (i = 12) Or (i = 17)) And ((((yy1 < -1) Or (yy1 >= 2500) Or (s1(i) = 1000)) And (typ = 1 Or (typ > 1 And nrkol = 0))) Or (((yy2 < -1) Or (yy2 >= 2500) Or (s2(i) = 1000)) And typ > 1 And nrkol = 1) Or (((yy3 < -1) Or (yy3 >= 2500) Or (s3(i) = 1000)) And typ = 4 And nrkol = 2))) Or (Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop" And ((i = 13) Or (i = 14) Or (i = 16) Or (i = 17 And Not wysChi) Or (i > 18))) Or ((Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And ((i = 6) Or (i > 8 And i < 13) Or (i = 16) Or (i = 17) Or (i = 19))) Or (horoskop = "antiscia" And nrkol > 0 And ((i = 13) Or (i = 14))) Or (horoskop = "projekt" And (ir = 1 And s1(i) = 1000 Or (i > 12))) Then 
					Continue For
				End If
				' Places the marker dot on the ring's circle. typ 1 uses the midpoint of o2 and
				' o3, ring 0 of a multi-ring chart uses o2, ring 2 of typ 4 uses the midpoint of
				' o1 and o2 with s3, and the remaining ring uses o3 with s2.
				If typ = 1 Then 
					mx = m0 - fnx((o2 + o3) / 2, stb + s1(i))
					ny = n0 + fny((o2 + o3) / 2, stb + s1(i))
				ElseIf typ > 1 And nrkol = 0 Then 
					mx = m0 - fnx(o2, esb + s1(i))
					ny = n0 + fny(o2, esb + s1(i))
				ElseIf typ = 4 And nrkol = 2 Then 
					mx = m0 - fnx((o1 + o2) / 2, esb + s3(i))
					ny = n0 + fny((o1 + o2) / 2, esb + s3(i))
				Else 
					mx = m0 - fnx(o3, esb + s2(i))
					ny = n0 + fny(o3, esb + s2(i))
				End If
				
				' Monochrome mode, index 0 and indices above 12 are drawn black. On screen,
				' outside "planetoidy", barwa2 picks the colour. Otherwise indices 1 and 2 are
				' orange (except in "planetoidy" ring 0) and all others are navy.
				If kolor = 0 Or i = 0 Or i > 12 Then 
                    barwa = Color.Black
                ElseIf Not drukuj And Microsoft.VisualBasic.Left(horoskop, 10) <> "planetoidy" Then 
					Call barwa2(i)
				Else
                    If ((i < 3) And Not (Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" And nrkol = 0)) Then 
                        barwa = Color.Orange
                    Else
                        barwa = Color.Navy
                    End If
                End If
				
				' The dot is two concentric circles of radius 1 and 2. The colour is then reset to
				' atrament so that the label drawing starts from the default ink.
				grubosc = 2
                okrag((mx), (ny), 1, barwa, graph)
                okrag((mx), (ny), 2, barwa, graph)
                barwa = atrament
				
				'''ASC/MC
				If Not (((i = 13) And ((bezdom1 <> "m" And bezdom1 <> "c" And nrkol = 0) Or (bezdom2 <> "m" And bezdom2 <> "c" And nrkol = 1) Or (bezdom3 <> "m" And bezdom3 <> "c" And nrkol = 2)) And Microsoft.VisualBasic.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" And lw <> "k") Or ((i = 14) And ((bezdom1 <> "a" And bezdom1 <> "c" And nrkol = 0) Or (bezdom2 <> "a" And bezdom2 <> "c" And nrkol = 1) Or (bezdom3 <> "a" And bezdom3 <> "c" And nrkol = 2)) And Microsoft.VisualBasic.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia")) Then 
					If typ = 1 Then 
						mx = m0 - fnx(m5, stb + s1(i))
						ny = n0 + fny(n5, stb + s1(i))
					ElseIf (typ = 2 Or typ = 3) And nrkol = 0 Then 
						If Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" Then 
							mx = m0 - fnx(m5, esb + pa(i))
							ny = n0 + fny(n5, esb + pa(i))
						Else
							mx = m0 - fnx(m5, esb + s1(i))
							ny = n0 + fny(n5, esb + s1(i))
						End If
					ElseIf typ = 4 And nrkol = 2 Then 
						mx = m0 - fnx(m5, esb + s3(i))
						ny = n0 + fny(n5, esb + s3(i))
					Else
						mx = m0 - fnx(m5, esb + s2(i))
						ny = n0 + fny(n5, esb + s2(i))
					End If
					
					' a(i) is the collision level of this label and starts at 0. zet is the inward
					' step per level: for typ 4 the denominator is 10 - 0.55 * (-1) = 10.55, so o1
					' = 211 gives 20 rather than 21.1.
					a(i) = 0
                    zet = o1 / (10 - 0.55 * (typ = 4))
                    ' In profek charts this builds a 50-degree window starting 10 degrees before
                    ' xx1(domprof). For example, 5 gives kat1 = 355 and kat2 = 45, a window that
                    ' wraps past 0.
                    If Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Then
                        kat1 = xx1(domprof) - 10
                        kat1 = kat1 - 360 * Int(kat1 / 360)
                        kat2 = kat1 + 50
                        kat2 = kat2 - 360 * Int(kat2 / 360)
                    End If
                    ' Compares with each earlier index k that passes the same visibility filters.
                    ' a(i) rises by one whenever k sits on the same level and closer than olo
                    ' degrees. Because k only increases, a label moved up a level is then checked
                    ' only against later k on that level.
                    For k = 1 To i - 1
                        If Not (((k = 13) Or (k = 14) Or (k > 18)) And ((bezdom1 = "t" And nrkol = 0) Or (bezdom2 = "t" And nrkol = 1) Or (bezdom3 = "t" And nrkol = 2))) Then
                            If Not (((k = 13) And ((bezdom1 <> "m" And bezdom1 <> "c" And nrkol = 0) Or (bezdom2 <> "m" And bezdom2 <> "c" And nrkol = 1) Or (bezdom3 <> "m" And bezdom3 <> "c" And nrkol = 2)) And Microsoft.VisualBasic.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" And lw <> "k") Or ((k = 14) And ((bezdom1 <> "a" And bezdom1 <> "c" And nrkol = 0) Or (bezdom2 <> "a" And bezdom2 <> "c" And nrkol = 1) Or (bezdom3 <> "a" And bezdom3 <> "c" And nrkol = 2)) And Microsoft.VisualBasic.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia")) Then
                                If Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" And nrkol = 0 Then 
									If pa(k) = 1000 Then Continue For
								ElseIf horoskop = "planetoidy" And nrkol = 1 Then 
									If k = 6 Or k = 12 Or k = 17 Then Continue For
								ElseIf (k = 6 And Not wysCer) Or (k = 12 And Not wysEri) Or (k = 16 And Not wysCzK) Or (k = 17 And Not wysChi) Or (k = 19 And Not wysVtx) Or (k = 20 And Not wysPkt And Not (Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Or horoskop = "horarna")) Or (((k = 6) Or (k = 11) Or (k = 12) Or (k = 17)) And ((((yy1 < -1) Or (yy1 >= 2500)) And (typ = 1 Or (typ > 1 And nrkol = 0))) Or (((yy2 < -1) Or (yy2 >= 2500)) And typ > 1 And nrkol = 1) Or (((yy3 < -1) Or (yy3 >= 2500)) And typ = 4 And nrkol = 2))) Or (((k = 6) Or (k = 11) Or (k = 12) Or (k = 17)) And ((s1(k) = 1000 And (typ = 1 Or (typ > 1 And nrkol = 0))) Or (s2(k) = 1000 And typ > 1 And nrkol = 1) Or (s3(k) = 1000 And typ = 4 And nrkol = 2))) Or (Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop" And k > 12 And k <> 17) Or ((Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And ((k = 6) Or (k > 8 And k < 13) Or (k = 16) Or (k = 17) Or (k = 19))) Or (horoskop = "antiscia" And nrkol > 0 And ((k = 13) Or (k = 14))) Then 
									Continue For
								End If
								' olo is the overlap threshold in degrees, and the Boolean terms
								' count as -1. For typ 1, a(i) = 0 with k = 3 gives 8, a(i) = 1
								' with k = 2 gives 8 + 2 - 1 - 1 = 8, and k = 16 gives 7.
								If typ = 1 Then 
									olo = 8 + 2 * a(i) + (a(i) > 0) + ((k = 2) Or (k = 6) Or (k = 12) Or (k = 13) Or (k = 14)) + (k > 14)
								ElseIf typ > 1 And nrkol = 0 Then 
									' For ring 0 of a multi-ring chart the base is 6 plus the
									' level. For example, i = 3 at level 0 gives 6, and i = 16
									' gives 6 - 1 - 1 = 4.
									olo = 6 + a(i) + ((i = 6) Or (i > 11) Or (Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy")) + ((i = 16) Or (i = 17))
								ElseIf typ = 4 And nrkol = 2 Then 
									olo = 8 + a(i) + ((i = 6) Or (i > 11)) + ((i = 16) Or (i = 17))
								Else
									' On the remaining ring the threshold widens as the level
									' rises. For example, i = 3 gives 10 at level 0, 12 at level 1
									' and 15 at level 2, while i = 15 at level 0 gives 10 - 1 - 1
									' - 1 = 7.
									olo = 10 + ((i = 2) Or (i = 6) Or (i > 11)) + (i > 14) - 2 * (a(i) = 1) - 5 * (a(i) = 2) - 10 * (a(i) = 3) - 20 * (a(i) = 4) + (i > 14)
								End If
								
								' The distance test is circular: a gap counts when it is under olo
								' or over 360 - olo. With olo = 8, positions 358 and 3 differ by
								' 355, which is over 352, so they collide.
								If typ = 1 Or (typ > 1 And nrkol = 0) Then 
									If Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" Then 
										If a(i) = a(k) And ((Math.Abs(pa(i) - pa(k)) < olo Or Math.Abs(pa(i) - pa(k)) > 360 - olo) And pa(i) < 1000 And pa(k) < 1000) Then 
											a(i) = a(i) + 1
										End If
									ElseIf a(i) = a(k) And ((Math.Abs(s1(i) - s1(k)) < olo Or Math.Abs(s1(i) - s1(k)) > 360 - olo)) Then 
										a(i) = a(i) + 1
									End If
								ElseIf typ = 4 And nrkol = 2 Then 
									If a(i) = a(k) And ((Math.Abs(s3(i) - s3(k)) < olo Or Math.Abs(s3(i) - s3(k)) > 360 - olo)) Then 
										a(i) = a(i) + 1
									End If
								Else
									' On this ring a pair is compared only when both s2 entries
									' are below 1000.
									If s2(i) < 1000 And s2(k) < 1000 Then 
										If a(i) = a(k) And ((Math.Abs(s2(i) - s2(k)) < olo Or Math.Abs(s2(i) - s2(k)) > 360 - olo)) Then a(i) = a(i) + 1
									End If
								End If
							End If
						End If
					Next k
					
					' Final label position. The radius is the ring base minus 14 * wp, less zet
					' for each collision level, and fixed offsets scaled by wp are added to x and
					' y. These assignments replace the mx and ny computed above.
					If typ = 1 Then 
						m5 = o3 - 14 * wp - 1
						n5 = o3 - 14 * wp
						
						mx = m0 - fnx(m5 - zet * a(i), stb + s1(i)) + 17.264 - 16 * wp
						ny = n0 + fny(n5 - zet * a(i), stb + s1(i)) + 10.842 - 10.666 * wp
					ElseIf (typ = 2 Or typ = 3) And nrkol = 0 Then 
						m5 = o1 - 14 * wp - 1
						n5 = o1 - 14 * wp
						
						mx = m0 - fnx(m5 - zet * a(i), esb + s1(i)) + 17.264 - 16 * wp
						ny = n0 + fny(n5 - zet * a(i), esb + s1(i)) + 10.842 - 10.666 * wp
					ElseIf typ = 4 And nrkol = 0 Then 
						m5 = (o2 + o1) / 2 - 14 * wp - 1
						n5 = (o2 + o1) / 2 - 14 * wp
						
						mx = m0 - fnx(m5 - zet * a(i), esb + s1(i)) + 17.264 - 16 * wp
						ny = n0 + fny(n5 - zet * a(i), esb + s1(i)) + 10.842 - 10.666 * wp
					ElseIf typ = 4 And nrkol = 2 Then 
						m5 = o1 - 14 * wp - 1
						n5 = o1 - 14 * wp
						
						mx = m0 - fnx(m5 - zet * a(i), esb + s3(i)) + 17.264 - 16 * wp
						ny = n0 + fny(n5 - zet * a(i), esb + s3(i)) + 10.842 - 10.666 * wp
					Else
						m5 = o3 - 14 * wp - 1
						n5 = o3 - 14 * wp
						
						mx = m0 - fnx(m5 - zet * a(i), esb + s2(i)) + 17.264 - 16 * wp
						ny = n0 + fny(n5 - zet * a(i), esb + s2(i)) + 10.842 - 10.666 * wp
					End If
					
					' gumuj is False only for positions strictly inside the profek window and True
					' otherwise. When kat1 > kat2 the window wraps, so the test uses Or instead of
					' And.
					If Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Then 
						If kat1 < kat2 Then 
							If s1(i) > kat1 And s1(i) < kat2 Then gumuj = False Else gumuj = True
						Else
							If s1(i) > kat1 Or s1(i) < kat2 Then gumuj = False Else gumuj = True
						End If
					Else
						gumuj = True
					End If
					
                    ' rpLupa and retryLupa receive only i and graph, so the position, colour and
                    ' gumuj they work with are the fields assigned above. retryLupa is skipped in
                    ' mundoskop charts.
                    Call rpLupa(i, graph)
                    If Microsoft.VisualBasic.Right(horoskop, 9) <> "mundoskop" Then retryLupa(i, graph)
                End If
            End If
        Next i
			
			' Either stars or numbered points are drawn, never both, because the numbered branch
			' is an ElseIf.
			If gwiazda(0) Or (Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop" And mundowyraz) Then 
                For i = 1 To 135
                    If gwiazda(i) Then
                        ' In mundoskop charts each star name is a 17-character field of gw1. For
                        ' example, i = 2 reads characters 18 to 34, trimmed.
                        If Microsoft.VisualBasic.Right(horoskop, 9) = "mundoskop" Then gwLupa(i) = Trim(Mid(gw1, 17 * i - 16, 17))
						zam = False
						grubosc = 2
						
                        ' Draws a short radial tick at the star's position: across o2 by CInt(8 *
                        ' wp / 1.575) in tmundoskop, otherwise from halfway beyond o2 inward to
                        ' the midpoint of o2 and o3.
                        If horoskop = "tmundoskop" Then
                            m3 = m0 - fnx(o2 - CInt(8 * wp / 1.575), stb + gwiazZod(i))
                            n3 = n0 + fny(o2 - CInt(8 * wp / 1.575), stb + gwiazZod(i))
                            m4 = m0 - fnx(o2 + CInt(8 * wp / 1.575), stb + gwiazZod(i))
                            n4 = n0 + fny(o2 + CInt(8 * wp / 1.575), stb + gwiazZod(i))
                        Else
                            m3 = m0 - fnx(o2 + (o2 - o3) / 2, stb + gwiazZod(i))
                            n3 = n0 + fny(o2 + (o2 - o3) / 2, stb + gwiazZod(i))
                            m4 = m0 - fnx((o2 + o3) / 2, stb + gwiazZod(i))
                            n4 = n0 + fny((o2 + o3) / 2, stb + gwiazZod(i))
                        End If
						
						If kolor = 0 Then
                            barwa = Color.Black
                        Else
                            barwa = Color.Red
                        End If

                        hline(m3, n3, m4, n4, graph)
                        ' The tick uses width 2 and the label text width 1, in Arial at 8/12 of
                        ' wf.
                        grubosc = 1

                        hName("Arial")
						If kolor = 0 Then
                            barwa = Color.Black
                        Else
                            If Not drukuj And tlo = 3 Then
                                barwa = Color.White
                            Else
                                If kolZyw Then
                                    barwa = Color.Navy
                                Else
                                    barwa = Color.Red
                                End If
                            End If
                        End If
                        hSize(8 / 12 * wf)
						
                        ' The text anchor sits outside o2 by the o2 - o3 ring width, or at the
                        ' tick's outer end in tmundoskop.
                        If horoskop = "tmundoskop" Then
                            mx = m0 - fnx(o2 + CInt(8 * wp / 1.575), stb + gwiazZod(i))
                            ny = n0 + fny(o2 + CInt(8 * wp / 1.575), stb + gwiazZod(i))
                        Else
                            mx = m0 - fnx(o2 + o2 - o3, stb + gwiazZod(i))
                            ny = n0 + fny(o2 + o2 - o3, stb + gwiazZod(i))
                        End If
						
                        ' The anchor is converted into a grid row (zet) and column (zet0). dlug is
                        ' the label length in cells: for example, a 9-character name with wp = 1
                        ' gives 3 cells.
                        zet = CInt((ny - 27) / 5.5 / wp)
                        zet0 = CInt(mx / 7 / wp)
						dlug = Len(gwLupa(i).ToString()) * wp / 3
						ok = False
                        ' Labels in the top rows (below 13) move up one row at a time until the
                        ' start cell and the next dlug cells are all free, and then those cells
                        ' are marked. The loop ends only when a free row is found.
                        If zet < 13 Then
                            Do Until zam
                                If Not zajete(zet, zet0) Then
                                    For j = zet0 To zet0 + dlug
                                        If zajete(zet, j) Then
                                            ok = True
                                            Exit For
                                        End If
                                    Next j
									If Not ok Then
										zam = True
                                    Else
                                        zet = zet - 1
                                        ok = False
                                    End If
                                Else
                                    zet = zet - 1
                                    ok = False
                                End If
                            Loop
                            Call lupLocate((zet + 0.5), zet0)
                            Call lupPrint(gwLupa(i), graph)
                            For j = zet0 To zet0 + dlug
                                zajete(zet, j) = True
                            Next j
                        ElseIf zet > 76 Then
                            Do Until zam
                                If Not zajete(zet, zet0) Then
                                    For j = zet0 To zet0 + dlug
                                        If zajete(zet, j) Then
                                            ok = True
                                            Exit For
                                        End If
                                    Next j
									If Not ok Then
										zam = True
                                    Else
                                        zet = zet + 1
                                        ok = False
                                    End If
                                Else
                                    zet = zet + 1
                                    ok = False
                                End If
                            Loop
                            Call lupLocate((zet + 0.5), zet0)
                            Call lupPrint(gwLupa(i), graph)
                            For j = zet0 To zet0 + dlug
                                zajete(zet, j) = True
                            Next j
                        ElseIf zet0 < 54 Then
                            ik = 0
                            Do While zajete(zet + ik, 0)
                                If ik > 0 Then
                                    ik = -ik
                                ElseIf ik < 0 Then
                                    ik = -ik
                                    ik = Math.Abs(ik) + 1
                                ElseIf ik = 0 Then
                                    ik = Math.Abs(ik) + 1
                                Else
                                    If naszaStopka Then MsgBox("Pozycjonowanie gwiazdy " & gwLupa(i), MsgBoxStyle.Information, "Pozycjonowanie gwiazd")
                                    Exit Do
                                End If
                            Loop
                            ' The label is right-aligned to end near zet0 + 2. Rows 34 to 55 shift
                            ' one further left, because the Boolean adds -1.
                            Call lupLocate(zet + ik, (zet0 - dlug + 2 + ((zet > 33) And (zet < 56))))
                            Call lupPrint(gwLupa(i), graph)
                            zajete(zet + ik, 0) = True
                        ElseIf zet0 > 53 Then
                            zam = False
                            ik = 0
                            lk = 1
                            Do While zajete(zet + ik, 1)
                                If Not zajete(zet + ik, 2) Then
                                    lk = 2
                                    zam = True
                                ElseIf Not zam Then
                                    If ik > 0 Then
                                        ik = -ik
                                    ElseIf ik < 0 Then
                                        ik = -ik
                                        ik = Math.Abs(ik) + 1
                                    ElseIf ik = 0 Then
                                        ik = Math.Abs(ik) + 1
                                    Else
                                        If naszaStopka Then MsgBox("Pozycjonowanie gwiazdy " & gwLupa(i), MsgBoxStyle.Information, "Pozycjonowanie gwiazd")
                                        Exit Do
                                    End If
                                End If
                                If zam Then Exit Do
                            Loop
                            ' With lk = 2 the Boolean is -1, so the column becomes zet0 +
                            ' zajeteIk(row) + 1, just after the first label. For example, a first
                            ' label of 3 cells puts the second at zet0 + 4. With lk = 1 the column
                            ' stays at zet0.
                            Call lupLocate(zet + ik, zet0 - ((zajeteIk(zet + ik) + 1) * (lk = 2)))
                            Call lupPrint(gwLupa(i), graph)
                            zajete(zet + ik, lk) = True
                            zajeteIk(zet + ik) = dlug
                        End If
                    End If
                Next i
            ElseIf arab(0) Then 
                ' Numbered points 1 to 460 use the same tick, colour and grid placement as the
                ' stars. The positions come from arabZod, there is no tmundoskop variant, and the
                ' label text is the number itself.
                For i = 1 To 460
                    If arab(i) Then
                        zam = False
                        grubosc = 2
                        
                        m3 = m0 - fnx(o2 + (o2 - o3) / 2, stb + arabZod(i))
                        n3 = n0 + fny(o2 + (o2 - o3) / 2, stb + arabZod(i))
                        m4 = m0 - fnx((o2 + o3) / 2, stb + arabZod(i))
                        n4 = n0 + fny((o2 + o3) / 2, stb + arabZod(i))
                        
						If kolor = 0 Then
                            barwa = Color.Black
                        Else
                            barwa = Color.Red
                        End If
						
                        hline(m3, n3, m4, n4, graph)
                        grubosc = 1
						
                        hName("Arial")

						If kolor = 0 Then
                            barwa = Color.Black
                        Else
                            If Not drukuj And tlo = 3 Then
                                barwa = Color.White
                            Else
                                If kolZyw Then
                                    barwa = Color.Navy
                                Else
                                    barwa = Color.Red
                                End If
                            End If
                        End If
						
                        hSize(8 / 12 * wf)
                        
						mx = m0 - fnx(o2 + o2 - o3, stb + arabZod(i))
                        ny = n0 + fny(o2 + o2 - o3, stb + arabZod(i))
                        
						zet = CInt((ny - 27) / 5.5 / wp)
                        zet0 = CInt(mx / 7 / wp)
                        ' The length is based on the digit count of i. For example, with wp = 3 a
                        ' three-digit number gives 3 cells.
                        dlug = Len(i.ToString()) * wp / 3
						ok = False
                        If zet < 13 Then
                            Do Until zam
                                If Not zajete(zet, zet0) Then
                                    For j = zet0 To zet0 + dlug
                                        If zajete(zet, j) Then
                                            ok = True
                                            Exit For
                                        End If
                                    Next j
									If Not ok Then
										zam = True
                                    Else
                                        zet = zet - 1
                                        ok = False
                                    End If
                                Else
                                    zet = zet - 1
                                    ok = False
                                End If
                            Loop
                            Call lupLocate((zet + 0.5), zet0)
                            Call lupPrint(i.ToString, graph)
                            For j = zet0 To zet0 + dlug
                                zajete(zet, j) = True
                            Next j
                        ElseIf zet > 76 Then
                            Do Until zam
                                If Not zajete(zet, zet0) Then
                                    For j = zet0 To zet0 + dlug
                                        If zajete(zet, j) Then
                                            ok = True
                                            Exit For
                                        End If
                                    Next j
									If Not ok Then
										zam = True
                                    Else
                                        zet = zet + 1
                                        ok = False
                                    End If
                                Else
                                    zet = zet + 1
                                    ok = False
                                End If
                            Loop
                            Call lupLocate((zet + 0.5), zet0)
                            Call lupPrint(i.ToString, graph)
                            For j = zet0 To zet0 + dlug
                                zajete(zet, j) = True
                            Next j
                        ElseIf zet0 < 54 Then
                            ik = 0
                            Do While zajete(zet + ik, 0)
                                If ik > 0 Then
                                    ik = -ik
                                ElseIf ik < 0 Then
                                    ik = -ik
                                    ik = Math.Abs(ik) + 1
                                ElseIf ik = 0 Then
                                    ik = Math.Abs(ik) + 1
                                Else
                                    If naszaStopka Then MsgBox("Pozycjonowanie PA " & i.ToString, MsgBoxStyle.Information, "Pozycjonowanie PA")
                                    Exit Do
                                End If
                            Loop
                            Call lupLocate(zet + ik, (zet0 - dlug + 2 + ((zet > 33) And (zet < 56))))
                            Call lupPrint(i.ToString, graph)
                            zajete(zet + ik, 0) = True
                        ElseIf zet0 > 53 Then
                            zam = False
                            ik = 0
                            lk = 1
                            Do While zajete(zet + ik, 1)
                                If Not zajete(zet + ik, 2) Then
                                    lk = 2
                                    zam = True
                                ElseIf Not zam Then
                                    If ik > 0 Then
                                        ik = -ik
                                    ElseIf ik < 0 Then
                                        ik = -ik
                                        ik = Math.Abs(ik) + 1
                                    ElseIf ik = 0 Then
                                        ik = Math.Abs(ik) + 1
                                    Else
                                        If naszaStopka Then MsgBox("Pozycjonowanie PA " & i.ToString, MsgBoxStyle.Information, "Pozycjonowanie PA")
                                        Exit Do
                                    End If
                                End If
                                If zam Then Exit Do
                            Loop
                            Call lupLocate(zet + ik, zet0 - ((zajeteIk(zet + ik) + 1) * (lk = 2)))
                            Call lupPrint(i.ToString, graph)
                            zajete(zet + ik, lk) = True
                            zajeteIk(zet + ik) = dlug
                        End If
                    End If
                Next i
			
			End If
			' Leaves barwa at the default ink for whatever draws next.
			barwa = atrament
        End Sub
    End Class
