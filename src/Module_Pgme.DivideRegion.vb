' Cuts an AutoCAD region in two along the segment between the first two vertices of a lightweight
' polyline and returns the pieces as two new regions. The region's exploded boundary is sorted
' edge by edge into two arrays. Edges that the cut crosses are split at the crossing point. The
' cut segment then closes each array before AddRegion builds Reg1 and Reg2. The temporary edges
' and the cut line are deleted afterwards.
Option Strict Off
Option Explicit On
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module Module_Pgme

    ''' <summary>
    ''' Flag chooses which side of the cut's x-range counts as the first part for uncrossed low
    ''' edges; Reg1 and Reg2 are only assigned when the cut meets the region boundary at exactly two
    ''' points.
    ''' </summary>
    Public Sub DivideRegionInTwoParts(ByVal Flag As Boolean, ByVal LWN As AcadLWPolyline, ByRef Reg As AcadRegion, ByRef Reg1 As Object, ByRef Reg2 As Object)
        Dim startPt As Object
        Dim crossing As Object
        Dim P1() As Double, P2() As Double
        Dim k As Integer
        Dim a As Object
        Dim PInt() As Double, PInt2() As Double, Line1 As AcadLine
        Dim PinLine1 As Object
        Dim LowerPart1() As AcadLine, LowerPart2() As AcadLine
        Dim kk As Integer, kk2 As Integer
        Dim endPt As Object, Line2 As AcadLine
        Dim Ent As Object
        ReDim PInt2(2), PInt(2), P1(2), P2(2)
        P1(0) = LWN.Coordinate(0)(0) : P1(1) = LWN.Coordinate(0)(1) : P1(2) = 0
        P2(0) = LWN.Coordinate(1)(0) : P2(1) = LWN.Coordinate(1)(1) : P2(2) = 0
        Line1 = ThisDrawing1.ModelSpace.AddLine(P1, P2)
        ' Two crossing points give six coordinates, so UBound 5; any other count skips the split
        ' and only removes Line1.
        PinLine1 = Reg.IntersectWith(Line1, AcExtendOption.acExtendNone)
        If UBound(PinLine1) = 5 Then
            a = Reg.Explode
            For k = 0 To UBound(a)
                startPt = a(k).startPoint
                endPt = a(k).endPoint
                ' Edges with both ends at or above P2's y go straight to LowerPart2.
                If startPt(1) < P2(1) Or endPt(1) < P2(1) Then
                    crossing = Line1.IntersectWith(a(k), AcExtendOption.acExtendNone)
                    If UBound(crossing) = -1 Then
                        If Not Flag Then
                            ' With Flag False, an uncrossed low edge joins LowerPart1 when its
                            ' start x is at or left of either cut endpoint; Flag True mirrors this
                            ' with "at or right of".
                            If startPt(0) <= P2(0) Or startPt(0) <= P1(0) Then
                                ' Sizing to kk + 1 always leaves one spare slot at the end, which
                                ' the cut line fills below.
                                ReDim Preserve LowerPart1(kk + 1)
                                LowerPart1(kk) = a(k)
                                kk = kk + 1
                            Else
                                ReDim Preserve LowerPart2(kk2 + 1)
                                LowerPart2(kk2) = a(k)
                                kk2 = kk2 + 1
                            End If
                        Else
                            If startPt(0) >= P2(0) Or startPt(0) >= P1(0) Then
                                ReDim Preserve LowerPart1(kk + 1)
                                LowerPart1(kk) = a(k)
                                kk = kk + 1
                            Else
                                ReDim Preserve LowerPart2(kk2 + 1)
                                LowerPart2(kk2) = a(k)
                                kk2 = kk2 + 1
                            End If
                        End If
                    Else
                        ' The lower half of a crossed edge goes to LowerPart1, e.g. an edge (8,0)
                        ' to (8,10) cut at (8,5) gives (8,0)-(8,5) to LowerPart1 and (8,5)-(8,10)
                        ' to LowerPart2; the original edge is deleted.
                        If startPt(1) < endPt(1) Then
                            PInt(0) = crossing(0) : PInt(1) = crossing(1) : PInt(2) = crossing(2)
                            Line2 = ThisDrawing1.ModelSpace.AddLine(startPt, PInt)
                            ReDim Preserve LowerPart1(kk + 1)
                            LowerPart1(kk) = Line2
                            kk = kk + 1
                            ReDim Preserve LowerPart2(kk2 + 1)
                            Line2 = ThisDrawing1.ModelSpace.AddLine(PInt, endPt)
                            LowerPart2(kk2) = Line2
                            kk2 = kk2 + 1
                            a(k).Delete()
                        Else
                            PInt2(0) = crossing(0) : PInt2(1) = crossing(1) : PInt2(2) = crossing(2)
                            Line2 = ThisDrawing1.ModelSpace.AddLine(PInt2, endPt)
                            ReDim Preserve LowerPart1(kk + 1)
                            LowerPart1(kk) = Line2
                            kk = kk + 1
                            ReDim Preserve LowerPart2(kk2 + 1)
                            Line2 = ThisDrawing1.ModelSpace.AddLine(startPt, PInt2)
                            LowerPart2(kk2) = Line2
                            kk2 = kk2 + 1
                            a(k).Delete()
                        End If
                    End If
                Else
                    ReDim Preserve LowerPart2(kk2 + 1)
                    LowerPart2(kk2) = a(k)
                    kk2 = kk2 + 1
                End If
            Next
            ' The startPt and endPt arrays are reused as buffers for the cut's two crossing points.
            startPt(0) = PinLine1(0) : startPt(1) = PinLine1(1) : startPt(2) = PinLine1(2)
            endPt(0) = PinLine1(3) : endPt(1) = PinLine1(4) : endPt(2) = PinLine1(5)
            Line2 = ThisDrawing1.ModelSpace.AddLine(startPt, endPt)
            ' A copy is used so each region is closed by its own cut edge.
            LowerPart1(kk) = Line2.Copy
            LowerPart2(kk2) = Line2
            Reg1 = ThisDrawing1.ModelSpace.AddRegion(LowerPart1)
            ' Error trapping stays off from here through the deletions and Line1.Delete.
            On Error Resume Next
            Reg2 = ThisDrawing1.ModelSpace.AddRegion(LowerPart2)
            If Err.Number <> 0 Then MsgBox("Error in gnerating Reg2, this may be resolved")
            ' These loops delete every boundary entity gathered, both the kept exploded edges and
            ' the split pieces, leaving only the new regions.
            For Each Ent In LowerPart2 : Ent.Delete() : Next
            For Each Ent In LowerPart1 : Ent.Delete() : Next
        End If
        ' Runs whether or not the region was split.
        Line1.Delete()
    End Sub

End Module
