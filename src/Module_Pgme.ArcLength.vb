' Measures arc length about the locus point through intersection points stored flat in BP1, three
' coordinates per point. CalculateArcLen orders the points by x and passes them in pairs to
' DrawArc. DrawArc adds an arc of radius Rad1 to model space and leaves it in Arc2, and
' CalculateArcLen totals the lengths in Arc2Length. Sorting must run before pairs are taken when
' more than two points are stored.
Option Strict Off
Option Explicit On

Imports Autodesk.AutoCAD.Interop.Common

Partial Module Module_Pgme

	Public Sub CalculateArcLen(ByRef x As Short)

		Dim IntSecPt1(2) As Double
		Dim IntSecPt2(2) As Double

		' With two points, the one with the smaller x becomes the arc's start.
		If UBound(BP1) = 5 Then
			If BP1(0) < BP1(3) Then
				IntSecPt1(0) = BP1(0)
				IntSecPt1(1) = BP1(1)
				IntSecPt1(2) = BP1(2)

				IntSecPt2(0) = BP1(3)
				IntSecPt2(1) = BP1(4)
				IntSecPt2(2) = BP1(5)
			Else
				IntSecPt1(0) = BP1(3)
				IntSecPt1(1) = BP1(4)
				IntSecPt1(2) = BP1(5)

				IntSecPt2(0) = BP1(0)
				IntSecPt2(1) = BP1(1)
				IntSecPt2(2) = BP1(2)
			End If

			DrawArc(ArcRightLineANGLE, ArcLeftLineANGLE, IntSecPt1, IntSecPt2)

			Arc2Length = Arc2.ArcLength
		Else


			Call Sorting(1)

			If UBound(BP1) > 2 Then

				IntSecPt1(0) = BP1(0)
				IntSecPt1(1) = BP1(1)
				IntSecPt1(2) = BP1(2)

				IntSecPt2(0) = BP1(3)
				IntSecPt2(1) = BP1(4)
				IntSecPt2(2) = BP1(5)

				DrawArc(ArcRightLineANGLE, ArcLeftLineANGLE, IntSecPt1, IntSecPt2)

				Arc2Length = Arc2.ArcLength

				' Four points give a second, separate pair, while three points reuse the middle
				' point so the two arcs meet there.
				If UBound(BP1) = 11 Then
					IntSecPt1(0) = BP1(6)
					IntSecPt1(1) = BP1(7)
					IntSecPt1(2) = BP1(8)

					IntSecPt2(0) = BP1(9)
					IntSecPt2(1) = BP1(10)
					IntSecPt2(2) = BP1(11)
				ElseIf UBound(BP1) = 8 Then
					IntSecPt1(0) = BP1(3)
					IntSecPt1(1) = BP1(4)
					IntSecPt1(2) = BP1(5)

					IntSecPt2(0) = BP1(6)
					IntSecPt2(1) = BP1(7)
					IntSecPt2(2) = BP1(8)
				End If

				DrawArc(ArcRightLineANGLE, ArcLeftLineANGLE, IntSecPt1, IntSecPt2)


				Arc2Length = Arc2Length + Arc2.ArcLength

			Else
			End If
		End If
	End Sub

	Public Sub DrawArc(ByVal ArcRightLineANGLE As Object, ByVal ArcLeftLineANGLE As Object, ByVal IntSecPt3() As Double, ByVal IntSecPt4() As Double)

		Dim Line1 As AcadLine
		Dim Line2 As AcadLine

		' The temporary lines only supply the angle from the locus to each point and are deleted
		' before the arc is added, which runs counterclockwise from the first point's angle to the
		' second's.
		Line1 = ModSpace1.AddLine(objLocusPt, IntSecPt3)
		Line2 = ModSpace1.AddLine(objLocusPt, IntSecPt4)

		ArcLeftLineANGLE = Line1.Angle
		ArcRightLineANGLE = Line2.Angle

		Line1.Delete()
		Line2.Delete()
		Arc2 = ModSpace1.AddArc(objLocusPt, Rad1, ArcLeftLineANGLE, ArcRightLineANGLE)

	End Sub

	Public Sub Sorting(ByRef x As Short) 'start and end of difference formula
		Dim heldPoint(2) As Double
		Dim i As Short
		Dim j As Short
		Dim k As Short

		Dim centri As Short

		' Bubble sort by x. With four points the bound 11/3 - 2 ≈ 1.67 becomes 2 for the Short
		' counter, giving three neighbour comparisons per pass.
		For i = 0 To UBound(BP1) / 3 - 2
			For j = 0 To UBound(BP1) / 3 - 2
				k = centri + 3
				If BP1(centri) > BP1(k) Then
					heldPoint(0) = BP1(centri)
					heldPoint(1) = BP1(centri + 1)
					heldPoint(2) = BP1(centri + 2)
					BP1(centri) = BP1(k)
					BP1(centri + 1) = BP1(k + 1)
					BP1(centri + 2) = BP1(k + 2)
					BP1(k) = heldPoint(0)
					BP1(k + 1) = heldPoint(1)
					BP1(k + 2) = heldPoint(2)

				End If
				centri = centri + 3
			Next j
			centri = 0

		Next i

	End Sub
End Module
