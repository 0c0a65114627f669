' Cuts a trial circle into vertical strips, intersects each strip with the arc region and with
' every selected closed outline, and adds each non-empty piece's normal and driving terms to ENN
' and TEE. A piece's values come from its extended data: xdataOut(1)(0) multiplies the area, and
' xdataOut(1)(2) is an angle in degrees whose tangent scales the normal term. A row per piece and
' a summary line are written to file number 1. ENN and TEE are not reset here, so they must be set
' before the call. The resulting factor of safety is compared with LFS, and the lowest is kept
' with its radius, centre, W1 and W2.
Imports Autodesk.AutoCAD.Interop.Common

Partial Module Module_Pgme
    Public Sub AnalysisUS(ByRef x)

        ' With Rad1 10 and txtSliceWidth 2 the loop runs X1 from 0 to 10, giving eleven strips.
        For X1 = 0 To 2 * Rad1 / txtSliceWidth
            ' The strips start at the circle's leftmost x and run past its rightmost x. Each reaches
            ' from 5 above the centre to 1 below the circle's lowest point, so it always spans the
            ' full arc depth.
            PointsPoly1(0) = objLocusPt(0) - Rad1 + X1 * txtSliceWidth
            PointsPoly1(1) = objLocusPt(1) + 5
            PointsPoly1(2) = PointsPoly1(0)
            PointsPoly1(3) = PointsPoly1(1) - 5 - Rad1 - 1
            PointsPoly1(4) = PointsPoly1(0) + txtSliceWidth
            PointsPoly1(5) = PointsPoly1(3)
            PointsPoly1(6) = PointsPoly1(4)
            PointsPoly1(7) = PointsPoly1(1)
            SlicingPoly = ModSpace1.AddLightWeightPolyline(PointsPoly1)
            SlicingPoly.Closed = True
            SliceArray(0) = SlicingPoly

            For Y = 0 To SelSet1.Count - 1
                ' The slice and arc regions are made anew for each outline because Boolean changes
                ' the region it is called on, leaving ARCReg(0) as only the part of the arc inside
                ' the strip.
                SliceReg = ModSpace1.AddRegion(SliceArray)
                ARCReg = ModSpace1.AddRegion(ArcArray)
                ARCReg(0).Boolean(AcBooleanType.acIntersection, SliceReg(0))
                ClosedLines(0) = SelSet1.Item(Y)
                DamReg = ModSpace1.AddRegion(ClosedLines)
                ' DamReg(0) becomes the part of this outline inside both arc and strip. A zero
                ' area means the outline misses the strip, so it adds nothing.
                DamReg(0).Boolean(AcBooleanType.acIntersection, ARCReg(0))
                If DamReg(0).Area <> 0 Then
                    CentroidFind(1)
                    PiezoCheck(1)
                    SelSet1.Item(Y).GetXData("", xtypeOut, xdataOut)
                    ' From here to the end of the Sub, a failing statement is skipped and
                    ' execution continues with the next one.
                    On Error Resume Next
                    Dim U As Double = 0
                    Dim T As Double = 0
                    ' Seismic example: area 3, multiplier 20, Theta 30°, angle 30° and EQcoefft
                    ' 0.1 give Nar 30, Tar 1.73 and U 28.27, with T = 30 + 5.20 = 35.20.
                    If MelneraForm.rbDrawDownEQ.Checked = True Then
                        Dim Nar As Double = 0
                        Dim Tar As Double = 0

                        ' With BuoyancyFull set, waterDensity is subtracted from the multiplier in
                        ' every force term.
                        If BuoyancyFull = True Then
                            Nar = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Sin(Theta)
                            Tar = Nar * Math.Tan(xdataOut(1)(2) / 180 * PI) * EQcoefft
                            Dim CosAr = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Cos(Theta)
                            U = (CosAr * Math.Tan(xdataOut(1)(2) / 180 * PI)) - Tar
                            ENN = ENN + U
                            Dim Sinar As Double
                            Sinar = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Cos(Theta) * EQcoefft
                            Dim Nan As Double
                            Nan = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Sin(Theta)
                            T = Nan + Sinar
                            TEE = TEE + T
                        Else
                            If BuoyancyFull = False Then
                                Nar = DamReg(0).Area * xdataOut(1)(0) * Math.Sin(Theta)
                                Tar = Nar * Math.Tan(xdataOut(1)(2) / 180 * PI) * EQcoefft
                                Dim CosAr = DamReg(0).Area * xdataOut(1)(0) * Math.Cos(Theta)
                                U = (CosAr * Math.Tan(xdataOut(1)(2) / 180 * PI)) - Tar
                                ENN = ENN + U
                                Dim Sinar As Double
                                Sinar = DamReg(0).Area * xdataOut(1)(0) * Math.Cos(Theta) * EQcoefft
                                Dim Nan As Double
                                Nan = DamReg(0).Area * xdataOut(1)(0) * Math.Sin(Theta)
                                T = Nan + Sinar
                                TEE = TEE + T
                            End If
                        End If

                        ' The columns are slice number, area, Theta in degrees, multiplier, U, T,
                        ' angle and xdataOut(0).
                        PrintLine(1, sliceNr, TAB(), Math.Round(DamReg(0).Area, 2), TAB(), Math.Round(Theta * 180 / PI, 2), TAB(), xdataOut(1)(0), TAB(), Math.Round(U, 0), TAB(), Math.Round(T, 0), TAB(), xdataOut(1)(2), TAB(), xdataOut(0))
                    Else
                        ' Static example: area 3, multiplier 20, Theta 30° and angle 30° give Nar
                        ' 51.96, U 30 and T 30.
                        Dim Nar As Double = 0

                        If BuoyancyFull = True Then
                            Nar = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Cos(Theta)
                            U = Nar * Math.Tan(xdataOut(1)(2) / 180 * PI)
                            ENN = ENN + U
                            Dim Sinar As Double
                            Sinar = DamReg(0).Area * (xdataOut(1)(0) - waterDensity) * Math.Sin(Theta)
                            T = Sinar
                            TEE = TEE + T
                        Else
                            If BuoyancyFull = False Then
                                Nar = DamReg(0).Area * xdataOut(1)(0) * Math.Cos(Theta)
                                U = Nar * Math.Tan(xdataOut(1)(2) / 180 * PI)
                                ENN = ENN + U
                                Dim Sinar As Double
                                Sinar = DamReg(0).Area * xdataOut(1)(0) * Math.Sin(Theta)
                                T = Sinar
                                TEE = TEE + T
                            End If
                        End If

                        PrintLine(1, sliceNr, TAB(), Math.Round(DamReg(0).Area, 2), TAB(), Math.Round(Theta * 180 / PI, 2), TAB(), xdataOut(1)(0), TAB(), Math.Round(U, 0), TAB(), Math.Round(T, 0), TAB(), xdataOut(1)(2), TAB(), xdataOut(0))
                    End If

                End If
            Next Y

            ' The strip is removed only after every outline has been tested against it.
            SlicingPoly.Delete()

        Next X1

        PrintLine(1)
        PrintLine(1, "At Radius:" & Math.Round(Rad1, 2) & " m; & Centre X: " & Math.Round(objLocusPt(0), 2) & ",Y: " & Math.Round(objLocusPt(1), 2) & "; C: " & Math.Round(Cu, 0) & sUnits & "  & N: " & Math.Round(ENN, 0) & sUnits & "  & T: " & Math.Round(TEE, 0) & sUnits & " ; FS: " & Math.Abs(Math.Round((Cu + ENN) / TEE, 3)))

        PrintLine(1)
        Lyr1.LayerOn = False

        ' For example, Cu 50, ENN 100 and TEE 75 give FS 2.000.
        FS = Math.Abs(Math.Round((Cu + ENN) / TEE, 3))
        ' Strict less-than keeps the first circle on a tie. LFS must start above any expected
        ' value for the first circle to be recorded.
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
