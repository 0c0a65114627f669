' Splits, builds, sorts and converts AutoCAD regions and lightweight polylines through COM
' interop, always drawing in the model space of ThisDrawing1. A region is split by exploding it
' into edges, cutting each edge the cutting line crosses, selecting the edges inside a window
' polygon, adding the chord and building a region from those lines. That region is then subtracted
' from the original. Conversions between regions and polylines go through temporary exploded
' entities that are deleted afterwards.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module Module_Pgme

    Public Sub DivideRegionInTwoPartsWithSelectionSet(ByVal Flag As Boolean, ByVal LWN As AcadLWPolyline, ByRef Reg As AcadRegion, ByRef Reg1 As Object, ByRef Reg2 As Object)
        Dim Pt1(2) As Double
        Dim Pt2(2) As Double
        Dim PT3(2) As Double
        Dim Pt4(2) As Double

        ' The cutting line runs from the polyline's first vertex to its second; any other vertices
        ' are ignored.
        PT3(0) = LWN.Coordinate(0)(0)
        PT3(1) = LWN.Coordinate(0)(1)
        PT3(2) = 0

        Pt4(0) = LWN.Coordinate(1)(0)
        Pt4(1) = LWN.Coordinate(1)(1)
        Pt4(2) = 0

        ' Window polygon on the +Y side of the line: with PT3=(0,0) and Pt4=(10,0) it is
        ' (-0.1,-0.1), (10.1,-0.1), (10,100), (0,100), so it reaches 100 units above the line.
        Dim Pts(7) As Double
        Pts(0) = PT3(0) - 0.1
        Pts(1) = PT3(1) - 0.1
        Pts(2) = Pt4(0) + 0.1
        Pts(3) = Pt4(1) - 0.1
        Pts(4) = Pt4(0)
        Pts(5) = Pt4(1) + 100
        Pts(6) = PT3(0)
        Pts(7) = PT3(1) + 100

        Dim LWPl As AcadLWPolyline
        LWPl = ThisDrawing1.ModelSpace.AddLightWeightPolyline(Pts)
        LWPl.Closed = True

        Dim Li As AcadLine

        Li = ThisDrawing1.ModelSpace.AddLine(PT3, Pt4)

        Dim Lis() As AcadLine
        Dim cutPoints As Object

        ' cutPoints is a flat x,y,z list, so an upper bound below 5 means fewer than two
        ' crossings. The temporary entities are then removed, and Reg, Reg1 and Reg2 are left as
        ' they were.
        cutPoints = Reg.IntersectWith(Li, AcExtendOption.acExtendNone)
        If UBound(cutPoints) < 5 Then LWPl.Delete() : Li.Delete() : Exit Sub
        Dim k As Integer
        Dim AA As Object
        Dim L As AcadLine

        Dim Lis11 As Object
        ' Lis starts as a copy of the exploded edges in the same order, so index k in Lis matches
        ' index k in Lis11.
        Lis11 = Reg.Explode
        Dim rep As Object
        Dim h As Integer
        Dim startPt, endPt As Object
        For Each rep In Lis11
            ReDim Preserve Lis(k)
            Lis(k) = Lis11(k)
            k = k + 1

        Next
        ' Each crossed edge is replaced by two lines that meet at its first crossing point. The
        ' first half takes the edge's slot and the second is appended. For example, 4 edges with 2
        ' crossed give Lis indexes 0–5, and the second halves sit at 4 and 5.
        For k = 0 To UBound(Lis11)
            AA = Li.IntersectWith(Lis11(k), AcExtendOption.acExtendNone)


            If UBound(AA) = -1 Then
            Else
                h = h + 1
                ReDim Preserve Lis(UBound(Lis11) + h)

                Pt1(0) = AA(0)
                Pt1(1) = AA(1)
                Pt1(2) = AA(2)

                Dim L1 As AcadLine
                Dim L2 As AcadLine

                startPt = Lis11(k).startPoint
                endPt = Lis11(k).endPoint


                L1 = ThisDrawing1.ModelSpace.AddLine(startPt, Pt1)
                L2 = ThisDrawing1.ModelSpace.AddLine(Pt1, endPt)

                Lis11(k).Delete()
                Lis(k) = L1
                Lis(UBound(Lis11) + h) = L2
            End If
        Next

        ' ZoomExtents comes before the polygon selection because AutoCAD's window selections only
        ' find objects visible on screen.
        ThisDrawing1.Application.Update()
        ThisDrawing1.Application.ZoomExtents()

        ' From here to the region's creation, errors are skipped silently.
        On Error Resume Next
        Dim SelSet2 As AcadSelectionSet


        ' Mode 6 is a window polygon, so only lines lying wholly inside it are taken. That means
        ' the halves on the far side of the chord are excluded.
        SelectEntities_Multiple(LWPl, SelSet2, "SELSET", 6, "Line")
        LWPl.Delete()

        ' startPt and endPt are reused as point arrays to build the chord between the two crossing
        ' points.
        startPt(0) = cutPoints(0)
        startPt(1) = cutPoints(1)
        startPt(2) = cutPoints(2)
        endPt(0) = cutPoints(3)
        endPt(1) = cutPoints(4)
        endPt(2) = cutPoints(5)


        ' The chord joins the region's first two crossing points. Together with the selected
        ' edges, it closes one part of the boundary.
        L = ThisDrawing1.ModelSpace.AddLine(startPt, endPt)


        Dim DLN(0) As AcadEntity
        DLN(0) = L
        SelSet2.AddItems(DLN)

        ' Lis2 is sized to the selection count and then trimmed to the lines that matched.
        Dim Lis2(SelSet2.Count - 1) As AcadLine
        k = 0
        For Each L In SelSet2
            ' Only the region's own edges and the chord are taken; other lines in the window stay.
            If Array.IndexOf(Lis, L) >= 0 Or L Is DLN(0) Then
                Lis2(k) = L
                k = k + 1
            End If
        Next
        ReDim Preserve Lis2(k - 1)
        ' A failed split is raised to the caller; only the clean-up below skips errors.
        On Error GoTo 0
        ' Reg1 receives the array returned by AddRegion, and its first item is the part above the
        ' chord.
        Reg1 = ThisDrawing1.ModelSpace.AddRegion(Lis2)


        ' A copy is subtracted, so Reg1(0) stays in the drawing. Reg keeps the remainder, and Reg2
        ' refers to that same object.
        Dim R As AcadRegion
        R = Reg1(0).Copy
        Reg.Boolean(AcBooleanType.acSubtraction, R)
        Reg2 = Reg
        On Error Resume Next
        ' The edges go with Lis below; the chord is the one piece that is not in it.
        DLN(0).Delete()

        ' Lis holds every original edge and both halves of each cut edge, so clearing it removes
        ' all the temporary lines.
        Dim LI1 As AcadLine
        For Each LI1 In Lis
            LI1.Delete()
            ThisDrawing1.Application.Update()
        Next
        Li.Delete()
    End Sub

    Public Sub DrawTrapezium(ByRef PL As AcadLWPolyline, ByVal DS_Slope As Double, ByVal US_Slope As Double, ByVal TW As Double _
    , ByVal Offset As Double, ByVal TBL As Double, ByVal TL As Double, ByVal BL As Double, ByVal CLPt() As Double)
        ' Vertices go clockwise from top-left as x,y pairs: top-left, bottom-left, bottom-right,
        ' top-right. The top is centred at CLPt(0)+Offset and lies TBL-TL below CLPt(1), and the
        ' depth is TL-BL. With CLPt=(0,0), Offset=0, TBL=10, TL=8, BL=2, TW=4, US_Slope=1 and
        ' DS_Slope=2, this gives (-2,-2), (-8,-8), (14,-8), (2,-2).
        Dim PLPts(9) As Double
        PLPts(0) = CLPt(0) + Offset
        PLPts(1) = CLPt(1) - (TBL - TL)
        PLPts(2) = PLPts(0) - (TW / 2)
        PLPts(3) = PLPts(1)
        PLPts(4) = PLPts(2) - US_Slope * (TL - BL)
        PLPts(5) = PLPts(3) - (TL - BL)
        PLPts(6) = PLPts(4) + US_Slope * (TL - BL) + TW + DS_Slope * (TL - BL)
        PLPts(7) = PLPts(5)
        PLPts(8) = PLPts(0) + (TW / 2)
        PLPts(9) = PLPts(1)
        PL = ThisDrawing1.ModelSpace.AddLightWeightPolyline(PLPts)
        PL.Closed = True
    End Sub

    ''' <summary>
    ''' Bubble sort on column 1 that swaps whole rows. After pass i, the row at UBound-i is final
    ''' and is copied into SortedArray, which the caller must size to match. RandumArray's elements
    ''' are reordered in the caller's array too, and x is overwritten as the loop index. For
    ''' example, ascending values 3,1,2 become 1,2,3.
    ''' </summary>
    Public Sub SortObjects(ByVal Ascend As Boolean, ByVal RandumArray As Object(,), ByRef SortedArray As Object(,), ByVal x As Integer)
        Dim temp(0, 1)
        Dim temp1(0, 1)
        Dim i As Integer
        For i = 0 To UBound(RandumArray)
            For x = 0 To UBound(RandumArray) - 1 'Bubble arrangement
                temp(0, 0) = RandumArray(x, 0)
                temp(0, 1) = RandumArray(x, 1)
                If Ascend = True Then
                    If temp(0, 1) > RandumArray(x + 1, 1) Then
                        temp1(0, 0) = RandumArray(x + 1, 0)
                        temp1(0, 1) = RandumArray(x + 1, 1)
                        RandumArray(x, 0) = temp1(0, 0)
                        RandumArray(x, 1) = temp1(0, 1)

                        RandumArray(x + 1, 0) = temp(0, 0)
                        RandumArray(x + 1, 1) = temp(0, 1)
                    End If
                Else
                    If temp(0, 1) < RandumArray(x + 1, 1) Then
                        temp1(0, 0) = RandumArray(x + 1, 0)
                        temp1(0, 1) = RandumArray(x + 1, 1)
                        RandumArray(x, 0) = temp1(0, 0)
                        RandumArray(x, 1) = temp1(0, 1)

                        RandumArray(x + 1, 0) = temp(0, 0)
                        RandumArray(x + 1, 1) = temp(0, 1)
                    End If
                End If
            Next
            ' Column 0 travels with its key, so each pair stays together.
            SortedArray(UBound(RandumArray) - i, 0) = RandumArray(UBound(RandumArray) - i, 0)
            SortedArray(UBound(RandumArray) - i, 1) = RandumArray(UBound(RandumArray) - i, 1)


        Next
    End Sub

    ''' <summary>
    ''' The polyline is closed in place if it is open, and it stays in the drawing next to the new
    ''' region. Reg takes only the first region that AddRegion returns.
    ''' </summary>
    Public Sub ConvertPolylineToRegion(ByVal PL As AcadLWPolyline, ByRef Reg As AcadRegion)
        Dim Pl1(0) As AcadEntity
        If PL.Closed = False Then
            MsgBox("The polyline is not closed; ProEST+ closes them and process your action")
            PL.Closed = True
        End If

        Pl1(0) = PL
        Dim CC As Object
        CC = ThisDrawing1.ModelSpace.AddRegion(Pl1)

        Reg = CC(0)

    End Sub

    ''' <summary>
    ''' Fills SelSet1 with entities inside the given polyline's outline, filtered by DXF group 0
    ''' (entity type) equal to dataValue1. Non-polylines are rejected with a message, and SelSet1 is
    ''' then left unchanged.
    ''' </summary>
    Sub SelectEntities_Multiple(ByVal PL1 As Object, _
                                  ByRef SelSet1 As AcadSelectionSet, _
                                  ByVal SelSet1Name As String, _
                                  ByVal mode1 As Integer, _
                                  ByVal dataValue1 As String)
        If PL1.ObjectName <> "AcDbPolyline" Then
            MsgBox("The selecte boundary is not Polyline. Please select polyline boundary and proceed")
            Exit Sub
        End If

        Dim PL As AcadLWPolyline
        PL = PL1
        Dim filterType() As Short
        Dim filterData() As Object
        '****Extract the polyline coordinate (X,-Y) and store in "PLCordinates array"
        'Coordinates in Polyline are in the order X1,Y1,X2,Y2....etc
        Dim PLCoordinates() As Double
        Dim PLCoordinates1 As Double()
        PLCoordinates1 = PL.Coordinates

        ' Each 2D vertex becomes an x,y,0 triple, so the array holds 3/2 as many values.
        ReDim PLCoordinates((PLCoordinates1.Length * 3 / 2) - 1)
        Dim K As Integer
        K = 0
        Dim Y As Integer
        ' Vertices are copied in reverse order: [x1,y1,x2,y2] becomes [x2,y2,0,x1,y1,0].
        For Y = PLCoordinates1.Length - 1 To 1 Step -2

            PLCoordinates(K) = PLCoordinates1(Y - 1)
            PLCoordinates(K + 1) = PLCoordinates1(Y)
            PLCoordinates(K + 2) = 0
            K = K + 3
        Next Y
        ReDim filterType(0)
        ReDim filterData(0)
        filterType(0) = 0

        filterData(0) = dataValue1

        ThisDrawing1.Application.ZoomExtents()
        On Error Resume Next
        'Deleting the selection set
        ThisDrawing1.SelectionSets.Item(SelSet1Name).Delete()
        SelSet1 = ThisDrawing1.SelectionSets.Add(SelSet1Name)

        SelSet1.SelectByPolygon(mode1, PLCoordinates, filterType, filterData)
        On Error GoTo ErrorHandler
        ' An empty result only shows a message, and the empty set is still returned.
        If SelSet1.Count = 0 Then
            MsgBox(dataValue1 + " Objects in the select_entities_Multiple are none.")

        End If
        Dim J As Integer
        For J = 0 To SelSet1.Count - 1
            ' Highlight the selected entity
            SelSet1.Item(J).Highlight(True)
            ThisDrawing1.Application.Update()
        Next J
ExitHandler:
        ThisDrawing1.Application.Update()

        Exit Sub
ErrorHandler:
        ' Errors while highlighting end the loop, and the procedure returns through the normal
        ' exit.
        GoTo ExitHandler

    End Sub


    Public Sub ConvertRegiontoPolyLine(ByVal Reg As AcadRegion, ByRef Poly As AcadLWPolyline)
        Dim Dpts As New List(Of DPoint)
        Dim a As Object
        ' Every exploded piece is treated as a line. pt1 and pt2 track the two open ends of the
        ' chain, starting from the first line.
        a = Reg.Explode
        Dim L As AcadLine
        L = a(0)
        Dim pt1 As Double()
        pt1 = L.StartPoint
        Dim Npt1 As New DPoint(pt1(0), pt1(1))
        Dpts.Add(Npt1)
        Dim pt2 As Double()
        pt2 = L.EndPoint
        Dim Npt2 As New DPoint(pt2(0), pt2(1))
        Dpts.Add(Npt2)
        L.Delete()

        Dim I As Integer
        ' Lines are chained by exact endpoint equality, growing the point list at its head or
        ' tail. A line touching neither current end changes places with a later one that does,
        ' so lines out of ring order are chained too. The exploded lines are deleted, and the
        ' polyline is left open.
        For I = 1 To a.Length - 1
            Dim L1 As AcadLine
            Dim pt11 As Double()
            For N As Integer = I To a.Length - 1
                Dim s As Double() = a(N).StartPoint, e As Double() = a(N).EndPoint
                If (s(0) = pt1(0) And s(1) = pt1(1)) Or (s(0) = pt2(0) And s(1) = pt2(1)) Or (e(0) = pt1(0) And e(1) = pt1(1)) Or (e(0) = pt2(0) And e(1) = pt2(1)) Then
                    L1 = a(N) : a(N) = a(I) : a(I) = L1
                    Exit For
                End If
            Next
            L1 = a(I)
            pt11 = L1.StartPoint
            Dim pt22 As Double()
            pt22 = L1.EndPoint
            L1.Delete()

            Dim PT As New DPoint(pt22(0), pt22(1))
            ' Whichever end of L1 matches a chain end decides where the other end is added. A line
            ' matching neither end adds no point.
            If pt11(0) = pt1(0) And pt11(1) = pt1(1) Then
                Dpts.Insert(0, PT)
                pt1(0) = PT.X
                pt1(1) = PT.Y
            ElseIf pt11(0) = pt2(0) And pt11(1) = pt2(1) Then
                Dpts.Add(PT)
                pt2(0) = PT.X
                pt2(1) = PT.Y
            ElseIf pt22(0) = pt1(0) And pt22(1) = pt1(1) Then
                Dim PtStart As New DPoint(pt11(0), pt11(1))
                Dpts.Insert(0, PtStart)
                pt1(0) = PtStart.X
                pt1(1) = PtStart.Y
            ElseIf pt22(0) = pt2(0) And pt22(1) = pt2(1) Then
                Dim PtStart As New DPoint(pt11(0), pt11(1))
                Dpts.Add(PtStart)
                pt2(0) = PtStart.X
                pt2(1) = PtStart.Y
            End If
        Next
        ' The points are flattened to x,y pairs in chain order for AddLightWeightPolyline.
        Dim Dbls(Dpts.Count * 2 - 1) As Double
        Dim J As Integer
        J = 0
        For Each DP In Dpts
            Dbls(J) = DP.X
            Dbls(J + 1) = DP.Y
            J = J + 2
        Next

        ' The region itself is not deleted, and Poly is returned without being closed.
        Poly = ThisDrawing1.ModelSpace.AddLightWeightPolyline(Dbls)

    End Sub
End Module
