' Clears the AutoCAD drawing of every layer except layer 0, and builds a trial cross-section from
' the Levels and BodySpec tables of dsMaterials. DrawTrialSection first draws three temporary
' horizontal level lines. It then turns each BodySpec trapezium into a region and subtracts from
' each region the union of those after it in sorted order. Next it splits the pieces along the
' FRL, MDDL and water table lines, and then along two boundary lines from JoinWaterLines, and
' leaves every piece as a closed polyline. It also draws phreatic and drawdown polylines through
' the boundary crossings, then deletes its helper geometry, all on the shared ThisDrawing1
' document and CLPt point.
Option Strict Off
Option Explicit On

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math

Partial Module Module_Pgme

    'Clear AutoCAD screen for new drawing
    Public Sub ClearDrawing()
        Dim lay1 As AcadLayer
        Dim SelectionSet1 As AcadSelectionSet
        Dim code() As Short
        Dim data() As Object

        SelectionSet1 = Nothing

        'Create the filter array
        ReDim code(0)
        ReDim data(0)

        ' Layer 0 is made current first because AutoCAD will not delete the current layer; layer 0
        ' itself is skipped, so its objects stay in the drawing.
        ThisDrawing1.ActiveLayer = ThisDrawing1.Layers("0")

        For Each lay1 In ThisDrawing1.Layers
            If lay1.Name() = "0" Then
            Else
                If lay1.LayerOn = False Then lay1.LayerOn = True
                'Set the filter criteria
                ' Group code 8 filters by layer name, so the selection set holds only this layer's
                ' objects.
                code(0) = 8
                data(0) = lay1.Name
                ' Add fails on a name already in use, so a set left by an earlier pass is deleted,
                ' and the error raised when none exists is ignored.
                Try
                    ThisDrawing1.SelectionSets.Item("SELSET_Layers").Delete()
                Catch ex As Exception

                End Try
                'Create the selection set
                SelectionSet1 = ThisDrawing1.SelectionSets.Add("SELSET_Layers")
                'Select the object in the drawing area

                SelectionSet1.Select(AcSelect.acSelectionSetAll, , , code, data)
                ' The layer's objects are erased first because a layer that still holds objects
                ' cannot be deleted.
                SelectionSet1.Erase()

                ThisDrawing1.Layers.Item(lay1.Name).Delete()
            End If
        Next


    End Sub

    Sub DrawTrialSection()
        Dim i, j, r, k As Integer
        Dim ln1 As AcadLWPolyline
        Dim Level1 As Material.LevelsRow
        Dim ThisSpec As Material.BodySpecRow
        Dim phreaticLine, drawdownLine As AcadLWPolyline
        Dim tempBL As AcadLWPolyline
        Dim Poly0 As AcadLWPolyline
        Dim Int1 As Object
        Dim tlar, bdar As Object
        Dim BdLine() As AcadLWPolyline
        Dim FRL, MDDLevel, TwAdjust, TBAdjust As Double
        Dim LinPoly() As AcadLWPolyline
        Dim LinLevels() As Double
        Dim UpRegion, Downregion, TopLayerRegion, WorkingRegion() As AcadRegion
        Dim DummyRegion As AcadRegion
        Dim WorkingRegion1 As Object
        Dim RegionsArray() As AcadLWPolyline
        Dim OrderedPtArray() As Double
        Dim ent As Object
        Dim ar1 As AcadRegion

        ReDim LinPoly(2)
        ReDim LinLevels(2)
        ReDim OrderedPtArray(3)
        ReDim RegionsArray(4)
        ' Only row 0 of BodySpec and Levels supplies the datum point, the level values and the
        ' Offset used to place the level lines.
        ThisSpec = dsMaterials.BodySpec.Rows.Item(0)
        Level1 = dsMaterials.Levels.Item(0)
        CLPt(0) = Level1.DatumX
        CLPt(1) = Level1.DatumY
        CLPt(2) = Level1.DatumZ

        MDDLevel = Level1.MDDL
        FRL = Level1.FRL
        TwAdjust = Level1.TWL
        TBAdjust = Level1.TBL
        LinLevels(0) = FRL
        LinLevels(1) = MDDLevel
        LinLevels(2) = TwAdjust
        ' Each level line is 200 units long at Y = CLPt(1) - (TBL - level), so levels are measured
        ' down from TBL at the datum Y: datum Y 0, TBL 100 and FRL 95 give Y -5. The FRL and MDDL
        ' lines run from Offset-200 to Offset, and the water table line runs from Offset to
        ' Offset+200.
        For r = 0 To 2
            If r = 2 Then


                OrderedPtArray(0) = ThisSpec.Offset
                OrderedPtArray(1) = CLPt(1) - (TBAdjust - LinLevels(r))
                OrderedPtArray(2) = ThisSpec.Offset + 200
                OrderedPtArray(3) = CLPt(1) - (TBAdjust - LinLevels(r))
            Else
                OrderedPtArray(0) = ThisSpec.Offset - 200
                OrderedPtArray(1) = CLPt(1) - (TBAdjust - LinLevels(r))
                OrderedPtArray(2) = ThisSpec.Offset
                OrderedPtArray(3) = CLPt(1) - (TBAdjust - LinLevels(r))
            End If
            LinPoly(r) = ThisDrawing1.ModelSpace.AddLightWeightPolyline(OrderedPtArray)
            LinPoly(r).Lineweight = ACAD_LWEIGHT.acLnWt053
            LinPoly(r).color = ACAD_COLOR.acBlue
        Next

        Poly0 = Nothing

        ' The array is resized to one slot per BodySpec row, replacing the earlier size of five.
        ReDim RegionsArray(dsMaterials.BodySpec.Rows.Count - 1)

        r = 0
        For Each ThisSpec In dsMaterials.BodySpec.Rows
            ' DrawTrapezium returns each row's outline through Poly0, stored in row order, so
            ' RegionsArray(0) holds the first row's outline.
            Call DrawTrapezium(Poly0, ThisSpec.DS_Slope, ThisSpec.US_Slope, ThisSpec.TW, ThisSpec.Offset, TBAdjust, ThisSpec.TL, ThisSpec.BL, CLPt)
            RegionsArray(r) = Poly0
            r = r + 1
        Next

        ' AddRegion returns an array of new regions, and its upper bound sizes both two-column
        ' work arrays.
        WorkingRegion1 = ThisDrawing1.ModelSpace.AddRegion(RegionsArray)

        Dim SortedCurvedArray1(,) As Object
        Dim RegionsArray1(,) As Object
        ReDim SortedCurvedArray1(UBound(WorkingRegion1, 1), 1)
        ReDim RegionsArray1(UBound(WorkingRegion1, 1), 1)
        ' Column 0 holds each region and column 1 holds its area; these rows are the input to
        ' SortObjects.
        For i = 0 To UBound(WorkingRegion1, 1)
            RegionsArray1(i, 0) = WorkingRegion1(i)
            RegionsArray1(i, 1) = WorkingRegion1(i).Area

        Next
        ' TopLayerRegion is a separate region built from the first row's outline, and its area is
        ' later used to find that row's piece.
        Call ConvertPolylineToRegion(RegionsArray(0), TopLayerRegion)
        Call SortObjects(False, RegionsArray1, SortedCurvedArray1, i)

        'Subtract from all higher to lower and identify new regions

        For j = 0 To UBound(WorkingRegion1, 1) - 1
            ' With three sorted entries, entry 0 loses the union of copies of 1 and 2, entry 1
            ' loses a copy of 2, and entry 2 is added whole after the loop.
            UpRegion = SortedCurvedArray1(j, 0).Copy
            For i = 0 To UBound(WorkingRegion1, 1) - j - 1
                DummyRegion = SortedCurvedArray1(j + i + 1, 0).Copy()
                If i = 0 Then
                    Downregion = DummyRegion
                Else
                    Downregion.Boolean(AcBooleanType.acUnion, DummyRegion)
                End If

            Next
            ' A failed subtraction ends the loop, leaving j at the failing entry, which is then
            ' added uncut below.
            On Error Resume Next
            UpRegion.Boolean(AcBooleanType.acSubtraction, Downregion)
            If Err.Number <> 0 Then
                Exit For
            Else
                ReDim Preserve WorkingRegion(j)
                WorkingRegion(j) = UpRegion
            End If

        Next
        ' Errors are skipped only in the loop above.
        On Error GoTo 0
        ' After a complete loop j equals the last index, so the final sorted region is added as an
        ' unchanged copy.
        ReDim Preserve WorkingRegion(j)
        WorkingRegion(j) = SortedCurvedArray1(j, 0).Copy
        ' Only copies are kept in WorkingRegion, so the sorted originals in column 0 are removed.
        For i = 0 To UBound(SortedCurvedArray1, 1)
            SortedCurvedArray1(i, 0).Delete()
        Next
        k = UBound(WorkingRegion)
        For i = 0 To k
            Int1 = LinPoly(0).IntersectWith(WorkingRegion(i), AcExtendOption.acExtendNone)
            ' Six values mean two x,y,z points, so the line crosses right through the region. Only
            ' then is the region split: tlar(0) replaces slot i and bdar(0) is appended.
            If UBound(Int1) = 5 Then
                tempBL = LinPoly(0)
                Call DivideRegionInTwoParts(False, tempBL, WorkingRegion(i), tlar, bdar)
                ReDim Preserve WorkingRegion(k + 1)
                WorkingRegion(i).Erase()
                WorkingRegion(i) = tlar(0)
                WorkingRegion(k + 1) = bdar(0)
            End If
            ' The For limit is read once on entry, so pieces appended in this pass are not tested
            ' against the same line again.
            k = UBound(WorkingRegion)
        Next

        'Cut by MDDL
        k = UBound(WorkingRegion)
        ' This pass starts from the enlarged array, so pieces produced by the FRL cut are tested
        ' against the MDDL line too.
        For i = 0 To k
            Int1 = LinPoly(1).IntersectWith(WorkingRegion(i), AcExtendOption.acExtendNone)
            If UBound(Int1) = 5 Then
                tempBL = LinPoly(1)
                Call DivideRegionInTwoParts(False, tempBL, WorkingRegion(i), tlar, bdar)
                ReDim Preserve WorkingRegion(k + 1)
                WorkingRegion(i).Erase()
                WorkingRegion(i) = tlar(0)
                WorkingRegion(k + 1) = bdar(0)
            End If
            k = UBound(WorkingRegion)
        Next

        'Cut by Water Table
        k = UBound(WorkingRegion)
        For i = 0 To k
            Int1 = LinPoly(2).IntersectWith(WorkingRegion(i), AcExtendOption.acExtendNone)
            If UBound(Int1) = 5 Then
                tempBL = LinPoly(2)
                ' This pass differs from the two above only in passing True to
                ' DivideRegionInTwoParts.
                Call DivideRegionInTwoParts(True, tempBL, WorkingRegion(i), tlar, bdar)
                ReDim Preserve WorkingRegion(k + 1)
                WorkingRegion(i).Erase()
                WorkingRegion(i) = tlar(0)
                WorkingRegion(k + 1) = bdar(0)
            End If
            k = UBound(WorkingRegion)
        Next
        ' The trapezium outlines are deleted because the regions now stand in for them.
        For Each ent In RegionsArray
            ent.Delete()
        Next


        ReDim BdLine(1)
        ' BdLine(0) and BdLine(1) from JoinWaterLines serve as the splitting lines here and as the
        ' paths for the phreatic and drawdown lines below.
        Call JoinWaterLines(LinPoly, TopLayerRegion, BdLine)

        'Now this is used for the subtraction of top most bodyspec area by Working level area
        For j = 0 To UBound(WorkingRegion)
            ' The piece to split is found by exact area equality with TopLayerRegion.
            If WorkingRegion(j).Area = TopLayerRegion.Area Then
                i = j
                Exit For
            End If
        Next
        ' Only tlar(0) is appended at this point, while bdar is used next to find the piece for
        ' the second split.
        Int1 = BdLine(0).IntersectWith(WorkingRegion(i), AcExtendOption.acExtendNone)
        If UBound(Int1) = 5 Then
            tempBL = BdLine(0)
            Call DivideRegionInTwoPartsWithSelectionSet(True, tempBL, WorkingRegion(i), tlar, bdar)
            ReDim Preserve WorkingRegion(UBound(WorkingRegion) + 1)
            WorkingRegion(UBound(WorkingRegion)) = tlar(0)
        End If
        For j = 0 To UBound(WorkingRegion)
            ' Here bdar is read as a single object with an Area, and each piece's area is compared
            ' with it exactly.
            If WorkingRegion(j).Area = bdar.Area Then
                i = j
                Exit For
            End If
        Next
        ' The second split is gated by the Int1 left from the BdLine(0) test, not by a BdLine(1)
        ' intersection.
        If UBound(Int1) = 5 Then
            tempBL = BdLine(1)
            Call DivideRegionInTwoPartsWithSelectionSet(True, tempBL, WorkingRegion(i), tlar, bdar)
            ReDim Preserve WorkingRegion(UBound(WorkingRegion) + 1)
            WorkingRegion(UBound(WorkingRegion)) = tlar(0)
        End If
        ' Every region is replaced by a closed polyline and then deleted, so only polylines remain
        ' from the pieces.
        For Each ar1 In WorkingRegion
            Call ConvertRegiontoPolyLine(ar1, ln1)
            ln1.Closed = True
            ar1.Delete()
        Next

        Dim Ptss(7) As Double

        ' The phreatic line runs from the FRL line's first vertex, through the points where
        ' BdLine(0) crosses the FRL and water table lines, to the water table line's second
        ' vertex. Coordinate gives x and y while IntersectWith gives x, y and z, so only the first
        ' two values of each are taken.
        Ptss(0) = LinPoly(0).Coordinate(0)(0)
        Ptss(1) = LinPoly(0).Coordinate(0)(1)
        Int1 = LinPoly(0).IntersectWith(BdLine(0), AcExtendOption.acExtendNone)
        Ptss(2) = Int1(0)
        Ptss(3) = Int1(1)
        Int1 = LinPoly(2).IntersectWith(BdLine(0), AcExtendOption.acExtendNone)
        Ptss(4) = Int1(0)
        Ptss(5) = Int1(1)
        Ptss(6) = LinPoly(2).Coordinate(1)(0)
        Ptss(7) = LinPoly(2).Coordinate(1)(1)
        phreaticLine = ThisDrawing1.ModelSpace.AddLightWeightPolyline(Ptss)
        phreaticLine.Lineweight = ACAD_LWEIGHT.acLnWt053
        phreaticLine.color = ACAD_COLOR.acBlue
        phreaticLine.ConstantWidth = 0.511
        Call DrawOrder(phreaticLine)

        ' The drawdown line follows the same pattern with the MDDL line and BdLine(1), reusing
        ' Ptss.
        Ptss(0) = LinPoly(1).Coordinate(0)(0)
        Ptss(1) = LinPoly(1).Coordinate(0)(1)
        Int1 = LinPoly(1).IntersectWith(BdLine(1), AcExtendOption.acExtendNone)
        Ptss(2) = Int1(0)
        Ptss(3) = Int1(1)
        Int1 = LinPoly(2).IntersectWith(BdLine(1), AcExtendOption.acExtendNone)
        Ptss(4) = Int1(0)
        Ptss(5) = Int1(1)
        Ptss(6) = LinPoly(2).Coordinate(1)(0)
        Ptss(7) = LinPoly(2).Coordinate(1)(1)
        drawdownLine = ThisDrawing1.ModelSpace.AddLightWeightPolyline(Ptss)
        drawdownLine.Lineweight = ACAD_LWEIGHT.acLnWt053
        drawdownLine.color = ACAD_COLOR.acBlue
        drawdownLine.ConstantWidth = 0.711
        Call DrawOrder(drawdownLine)

        ' The display is refreshed, then the level lines, boundary lines and TopLayerRegion are
        ' deleted, leaving the pieces and the two water lines.
        ThisDrawing1.Application.Update()
        LinPoly(0).Delete()
        LinPoly(1).Delete()
        LinPoly(2).Delete()
        BdLine(0).Delete()
        BdLine(1).Delete()
        TopLayerRegion.Delete()

    End Sub

End Module
