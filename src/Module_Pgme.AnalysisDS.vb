Option Strict Off
Option Explicit On
Imports Autodesk.AutoCAD.Interop
Partial Module Module_Pgme

    '-----------------------------------------------
    '-slice analysis
    '-----------------------------------------------
    Public Sub AnalysisDS(ByRef x As Object)
        ' X4 is a Short, so 2*Rad1/txtSliceWidth is rounded to a whole count. The loop runs 0 To
        ' X4 inclusive, giving X4 + 1 slices. For example, Rad1 = 20 and width 2 give X4 = 20 and
        ' 21 slices, from 20 units left of the centre to 22 right of it, so the whole circle is cut.
        Dim X4 As Short
        Dim uX As Double
        Dim sUt As Double
        Dim U1 As Double

        '----------------------
        'Adjust slices width
        'so slice axis is centered
        '-----------------------
        X4 = (2 * Rad1) / txtSliceWidth

        For X1 = 0 To X4

            '-----------------------------------------
            'place a polyline equal to slice size
            '-----------------------------------------
            PointsPoly1(0) = objLocusPt(0) - (Rad1) + X1 * txtSliceWidth
            PointsPoly1(1) = objLocusPt(1) + 5
            PointsPoly1(2) = PointsPoly1(0)
            ' The bottom edge sits at centre Y - Rad1 - 1, one unit below the lowest point of the
            ' circle, and the top is 5 above the centre. The slice is therefore cut only by the
            ' arc region, not by its own edges.
            PointsPoly1(3) = PointsPoly1(1) - 5 - Rad1 - 1
            PointsPoly1(4) = PointsPoly1(0) + txtSliceWidth
            PointsPoly1(5) = PointsPoly1(3)
            PointsPoly1(6) = PointsPoly1(4)
            PointsPoly1(7) = PointsPoly1(1)

            'SLICING POLYLINE
            SlicingPoly = ModSpace1.AddLightWeightPolyline(PointsPoly1)
            ' The outline must be closed for AddRegion to turn it into a region.
            SlicingPoly.Closed = True
            '*******************************
            'area sorting
            SliceArray(0) = SlicingPoly

            ' ARCReg(0) and DamReg(0) are changed in place by Boolean, so all regions are rebuilt
            ' for every selected object rather than reused.
            For Y = 0 To SelSet1.Count - 1

                'MAKING REGIONS FOR BOUNDARY ----------------------------------------
                'Model Slice region
                SliceReg = ModSpace1.AddRegion(SliceArray)
                '*******************************
                'Boundary Slice region
                ARCReg = ModSpace1.AddRegion(ArcArray)
                '*******************************
                'Regular Intersections
                ARCReg(0).Boolean(Autodesk.AutoCAD.Interop.Common.AcBooleanType.acIntersection, SliceReg(0))

                'Intersect Model Over Slice region
                ClosedLines(0) = SelSet1.Item(Y)

                'MAKING REGIONS FOR SELECTED  FRAME
                DamReg = ModSpace1.AddRegion(ClosedLines)
                '*******************************

                'Regular Intersections
                DamReg(0).Boolean(Autodesk.AutoCAD.Interop.Common.AcBooleanType.acIntersection, ARCReg(0))
                '-------------------------------------------------------------------
                'DOES REGION EXIST? ..IF TRUE THEN SOME AREA EXISTS
                '-------------------------------------------------------------------
                If DamReg(0).Area <> 0 Then
                    '******************************
                    'checking for weights and checking for piezo+weights
                    '******************************
                    CentroidFind(1)

                    '*********************
                    'checking for existences of Piezo & solving if true
                    '*********************
                    PiezoCheck(1)
                    '*********************
                    '--------------------------------------------------------------
                    'we check for xdata for setting the breakline correctly
                    'take a model slice.
                    '--------------------------------------------------------------
                    SelSet1.Item(Y).GetXData("", xtypeOut, xdataOut)
                    '--------------------------------------------------------------
                    'model slice details are in
                    'xtypeOut(0),xdataOut(0) ,xtypeOut(1),xdataOut(1)
                    ' xtypeOut(2),xdataOut(2) for SZ ie centroid !
                    '******************************
                    'Calculating N & Ttan.
                    '******************************
                    ' SETUP SO ANY ERR INVOLVES 0 VALUES & IS FURTHER CHECKABLE
                    On Error Resume Next
                    ' Both values are reset for each slice, so a failing expression under Resume
                    ' Next adds zero rather than the previous slice's value.
                    uX = 0
                    U1 = 0
                    ' When checked, the earthquake terms scaled by EQcoefft are included. They add
                    ' to the resisting force and subtract from the driving force.
                    If MelneraForm.rbSteadySeepageEQ.Checked = True Then
                        sUt = 0
                        'we calculate the uplift shear force FUT
                        If BuoyancyFull = True Then
                            ' The friction angle in xdataOut(1)(2) is in degrees and is converted
                            ' to radians. For example, 30 degrees gives tan of about 0.577.
                            sUt = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Sin(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI) * EQcoefft
                            uX = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Cos(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI) + sUt
                            ENN = ENN + uX
                            'we calculate the uplift normal force FNT()
                            sUt = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Cos(Theta) * EQcoefft
                            U1 = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Sin(Theta) - sUt
                            TEE = TEE + U1
                        Else
                            ' With half buoyancy, only the resisting force uses the weight reduced
                            ' by waterDensity. The driving force keeps the full weight.
                            If BuoyancyFull = False And BuoyancyHalf = True Then
                                sUt = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Sin(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI) * EQcoefft
                                uX = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Cos(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI) + sUt
                                ENN = ENN + uX
                                'we calculate the uplift normal force FNT()
                                sUt = DamReg(0).Area * xdataOut(1)(0) * Math.Cos(Theta) * EQcoefft
                                U1 = DamReg(0).Area * xdataOut(1)(0) * Math.Sin(Theta) - sUt
                                TEE = TEE + U1
                            Else
                                If BuoyancyHalf = False Then
                                    sUt = DamReg(0).Area * xdataOut(1)(0) * Math.Sin(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI) * EQcoefft
                                    uX = DamReg(0).Area * xdataOut(1)(0) * Math.Cos(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI) + sUt
                                    ENN = ENN + uX
                                    'we calculate the uplift normal force FNT()
                                    sUt = DamReg(0).Area * xdataOut(1)(0) * Math.Cos(Theta) * EQcoefft
                                    U1 = DamReg(0).Area * xdataOut(1)(0) * Math.Sin(Theta) - sUt
                                    TEE = TEE + U1
                                End If
                            End If
                        End If
                        'We create a text log on file for the summary of our analysis stuff
                        '-------------------------------------------------------------------
                        PrintLine(1, sliceNr, TAB(), Math.Round(DamReg(0).Area, 3), TAB(), Math.Round(Theta * 180 / PI, 3), TAB(), xdataOut(1)(0), TAB(), Math.Round(uX, 0), TAB(), Math.Round(U1, 0), TAB(), xdataOut(1)(2), TAB(), xdataOut(0))
                    Else
                        ' Static case: the same three buoyancy branches apply, without the
                        ' EQcoefft terms.
                        If BuoyancyFull = True Then
                            uX = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Cos(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI)
                            ENN = ENN + uX
                            U1 = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Sin(Theta)
                            TEE = TEE + U1
                        Else
                            If BuoyancyFull = False And BuoyancyHalf Then
                                uX = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Cos(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI)
                                ENN = ENN + uX
                                U1 = DamReg(0).Area * xdataOut(1)(0) * Math.Sin(Theta)
                                TEE = TEE + U1
                            Else
                                If BuoyancyHalf = False Then
                                    uX = DamReg(0).Area * xdataOut(1)(0) * Math.Cos(Theta) * Math.Tan(xdataOut(1)(2) / 180 * PI)
                                    ENN = ENN + uX
                                    U1 = DamReg(0).Area * xdataOut(1)(0) * Math.Sin(Theta)
                                    TEE = TEE + U1
                                End If
                            End If
                        End If
                        'We create a text log on file for the summary of our analysis stuff
                        '-------------------------------------------------------------------
                        PrintLine(1, sliceNr, TAB(), Math.Round(DamReg(0).Area, 3), TAB(), Math.Round(Theta * 180 / PI, 3), TAB(), xdataOut(1)(0), TAB(), Math.Round(uX, 0), TAB(), Math.Round(U1, 0), TAB(), xdataOut(1)(2), TAB(), xdataOut(0))
                    End If

                End If 'if damreg.area <> 0

            Next

            'DELETE THE LAST SLICE
            SlicingPoly.Delete()

        Next

        ' A blank line separates the slice rows from the circle summary.
        PrintLine(1)
        '-------------------- writing to file -----------------------------------------
        'Summary of the analysed circle
        '------------------------------------------------------------------------------
        PrintLine(1, "At Radius:" & Math.Round(Rad1, 2) & " m; & Centre:X " & Math.Round(objLocusPt(0), 2) & ",Y: " & Math.Round(objLocusPt(1), 2) & "; C: " & Math.Round(Cu, 0) & sUnits & " & N: " & Math.Round(ENN, 0) & sUnits & "  & T: " & Math.Round(TEE, 0) & sUnits & " ; FS: " & Math.Abs(Math.Round(((Cu + ENN) / TEE), 3)))

        PrintLine(1)
        'closing the model layer to visualise analysis easier
        Lyr1.LayerOn = False
        '-------------

        'write due output
        FS = Math.Abs(Math.Round(((Cu + ENN) / TEE), 3))
        ' Only a strictly lower FS replaces the stored minimum, so a tie keeps the earlier circle.
        ' LFS must start above any real FS before the first circle. If TEE is zero, FS becomes
        ' Infinity, or NaN when Cu + ENN is also zero, and neither replaces the minimum.
        If FS < LFS Then
            LFS = FS
            LR = Math.Round(Rad1, 2)
            LCx = Math.Round(objLocusPt(0), 2)
            LCy = Math.Round(objLocusPt(1), 2)
            LW1 = W1
            LW2 = W2
        End If

    End Sub

End Module
