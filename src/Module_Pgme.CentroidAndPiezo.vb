Imports ProESTPlus

Partial Module Module_Pgme



    Sub CentroidFind(ByRef x As Object)

        Centroid1 = DamReg(0).Centroid 'Find Centroid of Dam region.

        X_Bar1 = Centroid1(0) - objLocusPt(0) 'X distance from Centroid to Locus of sliding surface .


        CentroidPt1(0) = Centroid1(0)
        CentroidPt1(1) = Centroid1(1)
        CentroidPt1(2) = 0


        CentroidProjPt1(0) = Centroid1(0)
        ' The extend option stretches this line to reach the arc, so its 1-unit length only sets
        ' the downward direction.
        CentroidProjPt1(1) = Centroid1(1) - 1
        CentroidProjPt1(2) = 0


        'Create a line from centroid to the Slip Surface.
        'This line is an auxillary line and is deleted after finding the Surface point.
        CentroidToSlipSurface_Line = ModSpace1.AddLine(CentroidPt1, CentroidProjPt1)


        'Find any point on Slip Circle (any one point is sufficient).
        SurPt1 = CentroidToSlipSurface_Line.IntersectWith(ARC11, Autodesk.AutoCAD.Interop.Common.AcExtendOption.acExtendThisEntity)


        'Delete the Auxillary Line.
        CentroidToSlipSurface_Line.Delete()

        'Create a Point at Centroid.
        LocusPoint = ModSpace1.AddPoint(CentroidPt1)

        'Label the Slices Numerically, starting from the left most Slice.
        sliceNr = sliceNr + 1
        Dim NumberSlice As Autodesk.AutoCAD.Interop.Common.AcadText
        NumberSlice = ModSpace1.AddText(sliceNr, CentroidPt1, 0.2)


        'Create a line from locus to the Slip Surface.
        'This line is an auxillary line and is deleted after finding the angle.
        CentreToSlipSurface_Line = ModSpace1.AddLine(objLocusPt, SurPt1)

        'Find Angle of auxillary line.
        Theta = CentreToSlipSurface_Line.Angle

        'Adjust angle for 3rd and 4th quadrant.

        Theta = Theta - 4.712388980384685

        'Update autocad document.
        ThisDrawing1.Application.Update()


        'Delete the Auxillary Line.
        CentreToSlipSurface_Line.Delete()


        ' Theta now holds the angle measured from straight down at the locus, because 3π/2 (270°)
        ' is subtracted from the line's angle. For example, a line angle of 5.236 rad (300°) gives
        ' about 0.524 rad (30°). Surface points right of the locus give positive values and points
        ' left give negative ones.


    End Sub 'Find the X distance between the Centroid and the Circle Centre, and its corresponding Angle'

    Sub PiezoCheck(ByRef x As Object)
        CentroidPt1(0) = Centroid1(0)
        CentroidPt1(1) = Centroid1(1)
        CentroidPt1(2) = 0


        CentroidProjPt2(0) = Centroid1(0)
        CentroidProjPt2(1) = Centroid1(1) + Rad1
        CentroidProjPt2(2) = 0


        'Create a line from centroid to the Piezo Line.
        'This line is an auxillary line and is deleted after finding the Surface point.

        CentroidToPiezo_Line = ModSpace1.AddLine(CentroidPt1, CentroidProjPt2)


        'Find any point on Piezo Line (any one point is sufficient).
        SurPt2 = CentroidToPiezo_Line.IntersectWith(PiezoLine, Autodesk.AutoCAD.Interop.Common.AcExtendOption.acExtendBoth)

        SurPt3 = CentroidToPiezo_Line.IntersectWith(MDDL_TWLLine, Autodesk.AutoCAD.Interop.Common.AcExtendOption.acExtendBoth)


        'Delete the Auxillary Line.
        CentroidToPiezo_Line.Delete()

        'Compare the centroid's Y coordinate with the Surface point's (SurPt2)  Y-coordinate 
        'to determine whether centroid is Submerged
        If SurPt2(1) > Centroid1(1) Then
            BuoyancyHalf = True
        Else
            BuoyancyHalf = False
        End If
        ' The comparison is strict, so a centroid lying exactly on a line counts as not submerged.
        If SurPt3(1) > Centroid1(1) Then
            BuoyancyFull = True
        Else
            BuoyancyFull = False
        End If
    End Sub 'To Check if the Centroid lies below the Piezo line.

    Sub IdentifyPiezoLine(ByRef x As Object)

        Dim shouldVerify = True

        While shouldVerify

            Dim ObjectList(0) As Short
            Dim varDataList(0) As Object
            Dim currentElement As Autodesk.AutoCAD.Interop.Common.AcadLWPolyline


            ' Group code 0 filters by entity type, so only LWPolylines are selected.
            ObjectList(0) = 0
            varDataList(0) = "LWPolyline"

            Try
                ' Adding a set whose name already exists fails, so any old "SelSet" is removed
                ' first. The Catch ignores the case where no such set exists.
                ThisDrawing1.SelectionSets.Item("SelSet").Delete()
            Catch

            End Try

            Dim selectionSet As Autodesk.AutoCAD.Interop.AcadSelectionSet = ThisDrawing1.SelectionSets.Add("SelSet")
            selectionSet.Select(Autodesk.AutoCAD.Interop.Common.AcSelect.acSelectionSetAll, , , ObjectList, varDataList)

            Dim piezoLineFound As Boolean = False
            Dim mddlTwlLineFound As Boolean = False

            For Each currentElement In selectionSet
                ' Closed polylines are skipped, so only open polylines can be picked as either
                ' line.
                If Not currentElement.Closed Then
                    Dim width As Double = currentElement.ConstantWidth
                    ' Only an exact constant width of 0.511 marks the piezo line. Every other open
                    ' polyline is taken as the drawdown line, and a later one overwrites an
                    ' earlier one.
                    If width = 0.511 Then ' Piezo Line
                        PiezoLine = currentElement
                        piezoLineFound = True
                    Else
                        MDDL_TWLLine = currentElement
                        mddlTwlLineFound = True
                    End If
                End If
            Next

            shouldVerify = False

            ' While either line is missing, the message is shown and the analysis ends, so the
            ' user can draw the line and retry.
            If Not (mddlTwlLineFound And piezoLineFound) Then
                If Not piezoLineFound And Not mddlTwlLineFound Then
                    XMessageBox.Show("Both Piezo Line and Minimum Draw Down Level Line are missing. Draw them and Set Parameters before you retry.", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Stop)
                ElseIf Not piezoLineFound Then
                    XMessageBox.Show("Piezo Line is missing. Draw one and Set Parameters before you retry.", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Stop)
                Else
                    XMessageBox.Show("Minimum Draw Down Level Line is missing. Draw one and Set Parameters before you retry.", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Stop)
                End If
                Throw New InvalidOperationException("The piezo line or the drawdown line is missing")
            End If

        End While
    End Sub

End Module
