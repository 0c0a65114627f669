' Drives a circular slip-surface stability sweep in an open AutoCAD drawing and holds the
' module-wide state it shares with the analysis routines. CycleThru reads the form's text boxes
' and collects every closed lightweight polyline into a selection set. For each trial centre on a
' grid and each trial radius, it draws an arc, sums arc length times cohesion over the bodies the
' arc crosses into Cu, and then hands off to AnalysisUS or AnalysisDS. Results go to file number
' 1, which FileManager must open before the sweep writes to it. Material properties live both in
' dsMaterials and as extended data on each body's polyline, and SetUnits rescales the two together
' through SetXData.
Option Strict Off
Option Explicit On
Imports System
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports ProESTPlus
Partial Module Module_Pgme
    ''' <summary>
    ''' These drawing objects must refer to the open drawing before CycleThru or SetUnitsforXData
    ''' run.
    ''' </summary>
    Public Acad_Appln As AcadApplication
    Public ThisDrawing1 As AcadDocument
    Public ModSpace1 As AcadModelSpace
    Public Acpoly As AcadLWPolyline
    Public Actxt As AcadText
    Public materialRow As Material.MaterialsRow
    ''' <summary>
    ''' Each row's handle identifies the closed polyline that carries that material's extended data.
    ''' </summary>
    Public dsMaterials As Material = New Material

    Dim DataOutputFilePath As String

    ''' <summary>
    ''' Radius under trial; it changes with each iteration and grows by 0.01 on each retry.
    ''' </summary>
    Public Rad1 As Double
    ''' <summary>
    ''' Datum point that Auto Run offsets to place the first locus centre.
    ''' </summary>
    Public CLPt(2) As Double
    Dim objLocusPt(2) As Double
    Dim PointsPoly1(7) As Double
    Dim collnSet(0) As AcadEntity

    Dim Lyr1 As AcadLayer
    Dim SliceArray(0) As AcadEntity
    Dim ArcArray(1) As AcadEntity
    Dim ClosedLines(0) As AcadEntity

    Dim SelSet1 As AcadSelectionSet


    Dim InitialRadius As Double

    Dim ARC11 As AcadArc

    Dim Cu As Double
    Dim Theta As Double
    Dim X_Bar1 As Double
    Dim ENN As Double
    Dim TEE As Double
    Dim k1 As Short

    Dim Arc2Length As Double

    Dim FS As Double

    Public EQcoefft As Double

    ''' <summary>
    ''' Lowest factor of safety and where it occurred. LR is the radius, LCx/LCy the centre, and
    ''' LW1/LW2 the grid indices used to find its layer at the end.
    ''' </summary>
    Dim LFS As Double
    Dim LR As Double
    Dim LCx As Double
    Dim LCy As Double
    Dim LW1 As Double
    Dim LW2 As Double

    Public AT As String

    Dim X1 As Short
    Dim X2 As Short

    Dim W1 As Short
    Dim W2 As Short
    Dim Y As Short
    Dim Y1 As Short

    Dim sliceNr As Short


    Dim SlicingPoly As AcadLWPolyline

    Dim Data(1) As Object

    Dim DataType(1) As Short

    Dim reals3(2) As Double
    Dim CentroidPt1(2) As Double
    Dim CentroidProjPt1(2) As Double
    Dim CentroidProjPt2(2) As Double

    Dim SliceReg As Object
    Dim ARCReg As Object
    Dim ArcEnds_Line As AcadLine

    Dim DamReg As Object

    Dim xdataOut As Object
    Dim xtypeOut As Object

    Dim BP1 As Object

    Dim Arc2 As AcadArc

    Dim Centroid1 As Object

    Dim CentroidToSlipSurface_Line As AcadLine
    Dim CentroidToPiezo_Line As AcadLine
    Dim SurPt1 As Object
    Dim SurPt2 As Object
    Dim SurPt3 As Object
    Dim LocusPoint As AcadPoint
    Dim CentreToSlipSurface_Line As AcadLine
    Dim PiezoLine As AcadLWPolyline
    Dim MDDL_TWLLine As AcadLWPolyline
    Dim BuoyancyHalf As Boolean
    Dim BuoyancyFull As Boolean

    'Added variables on 02 May 2007
    Public txtInitialRadius As Object
    Public txtRadiusIncrement As Object
    Public txtNROfIterations As Object
    Public txtSliceWidth As Object
    Public txtLocusX As Object
    Public txtLocusY As Object
    Public txtLocusIncrement As Object
    Public txtEqCoefft As Object

    ''' <summary>
    ''' Set together by SetUnits: water density is 1000 with Kg and 10 with kN.
    ''' </summary>
    Public sUnits As String
    Public waterDensity As Double

    Dim ArcRightLineANGLE As Object
    Dim ArcLeftLineANGLE As Object

    Public isInOpenMode As Boolean = False
    Public isSaved As Boolean = False

    ''' <summary>
    ''' Runs the main form's message loop and returns only when that form closes.
    ''' </summary>
    Public Sub main()
        Application.Run(MelneraForm)
    End Sub
    ''' <summary>
    ''' The Kg menu item picks the scale: ×100 for Kg, ×0.01 for kN. Switching one way and then back
    ''' restores the stored values, e.g. density 18 becomes 1800 and then 18 again.
    ''' </summary>
    Public Sub SetUnits(ByRef x As Object)
        If MelneraForm.tsmKg.Checked Then
            SetUnitsforXData(100)
            sUnits = "Kg"
            waterDensity = 1000
        Else
            SetUnitsforXData(0.01)
            sUnits = "kN"
            waterDensity = 10
        End If
    End Sub
    ''' <summary>
    ''' Scales density and cohesion in every material row but leaves Phi alone. It then rewrites the
    ''' polyline's extended data, so the cohesion read back during the sweep matches the table.
    ''' </summary>
    Public Sub SetUnitsforXData(ByVal factor As Double)
        Dim l As AcadLWPolyline
        For Each row As Material.MaterialsRow In dsMaterials.Materials.Rows
            row.Density = row.Density * factor
            row.Cee = row.Cee * factor
            ' The cast assumes the stored handle belongs to a lightweight polyline.
            l = ThisDrawing1.HandleToObject(row.handle)
            SetXData(l, row.Name, row.Density, row.Cee, row.Phi)
        Next
    End Sub
    Sub CycleThru(ByRef x As Object)

        'Collect the values from textboxes on the Form and asign values to variables - Added on 02 May 2007
        txtInitialRadius = MelneraForm.txtIR.Text
        txtRadiusIncrement = MelneraForm.txtRI.Text
        txtNROfIterations = MelneraForm.txtNI.Text
        txtSliceWidth = MelneraForm.txtSW.Text
        txtLocusX = MelneraForm.txtLMX.Text
        txtLocusY = MelneraForm.txtLMY.Text
        txtLocusIncrement = MelneraForm.txtLI.Text
        txtEqCoefft = MelneraForm.txtEC.Text

        OpenDrgPlatform(1)

        ' Seed for the lowest factor of safety before any circle is tried.
        LFS = 10

        IdentifyPiezoLine(1)

        ' AutoCAD refuses to add a selection set whose name already exists, so a set left from an
        ' earlier run is deleted first. The empty Catch covers the case where none exists.
        Try
            ThisDrawing1.SelectionSets.Item("PolyClosedLines").Delete()
        Catch
        End Try

        SelSet1 = ThisDrawing1.SelectionSets.Add("PolyClosedLines")

        Dim FT(0) As Short

        Dim FD(0) As Object

        ' DXF group code 0 filters on entity type, so SelSet takes only lightweight polylines from
        ' the whole drawing.
        FT(0) = 0
        FD(0) = "LWPolyline"

        'Delete all residual entities of 'SelSet' selection set to avoid multiple selection.


        Try
            ThisDrawing1.SelectionSets.Item("SelSet").Delete()

        Catch
        End Try


        Dim SelSet As AcadSelectionSet
        SelSet = ThisDrawing1.SelectionSets.Add("SelSet")

        'To select Closed LWpolylines from the drawing

        SelSet.Select(AcSelect.acSelectionSetAll, , , FT, FD)

        Dim objClosedLWnPoly As AcadLWPolyline

        For Each objClosedLWnPoly In SelSet

            ' Only closed polylines count as bodies, and each goes in through the one-element
            ' array that AddItems expects.
            If objClosedLWnPoly.Closed = True Then

                collnSet(0) = objClosedLWnPoly

                SelSet1.AddItems(collnSet)

            End If
        Next

        '///////////////////////////////////////////////////////////////

        sliceNr = 0
        InitialRadius = txtInitialRadius
        EQcoefft = txtEqCoefft
        If MelneraForm.chkAutoRun.Checked = False Then
            XMessageBox.Show("Select point of initial centre of Slip Circle", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Information)
            objLocusPt = ThisDrawing1.Utility.GetPoint(, "Enter  point of initial centre of Slip Circle")
        Else
            'Auto Run mode is checked
            XMessageBox.Show("Slope Analyzer 2009 under the Auto Run mode assumes Locus point of slip circle one radius away from datum point in X-direction and half radius above the datum point in Y-direction", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Information)
            ' Auto Run places the centre one radius left of CLPt for drawdown and one radius right
            ' otherwise, half a radius up. For example, CLPt (50,20) with radius 30 gives (20,35)
            ' or (80,35).
            If MelneraForm.rbDrawDownNormal.Checked = True Or MelneraForm.rbDrawDownEQ.Checked = True Then
                objLocusPt(0) = CLPt(0) - InitialRadius
                objLocusPt(1) = CLPt(1) + InitialRadius / 2
                objLocusPt(2) = 0
            Else
                objLocusPt(0) = CLPt(0) + InitialRadius
                objLocusPt(1) = CLPt(1) + InitialRadius / 2
                objLocusPt(2) = 0
            End If

        End If
        FileManager(1)
        PrintLine(1, Now)

        PrintLine(1)

        PrintLine(1, "File Path of Drg :" + ThisDrawing1.FullName)

        PrintLine(1)


        Dim Loc1(2) As Double

        ' Loc1 keeps the grid origin, so each centre is computed from it rather than accumulated.
        Loc1(0) = objLocusPt(0)
        Loc1(1) = objLocusPt(1)
        ThisDrawing1.ActiveLayer = ThisDrawing1.Layers.Item(0)


        ' With txtLMX=3, txtLMY=2 and increment 0.5, centres run X+0, 0.5, 1 by Y+0, 0.5, six in
        ' all. Each is tried at txtNI radii, e.g. 20, 22, 24 for IR 20 and RI 2.
        For W1 = 0 To txtLocusX - 1
            objLocusPt(0) = Loc1(0) + (W1 * txtLocusIncrement)

            objLocusPt(1) = Loc1(1)
            For W2 = 0 To txtLocusY - 1
                objLocusPt(1) = Loc1(1) + (W2 * txtLocusIncrement)
                Rad1 = InitialRadius
                For X2 = 0 To txtNROfIterations - 1
                    Rad1 = InitialRadius + (X2 * txtRadiusIncrement)

                    k1 = k1 + 1

                    ' One layer per circle, named by radius and 1-based grid indices, e.g.
                    ' SlipCirRadius_22_1_2. The closing lines rebuild this name from LR, LW1 and
                    ' LW2, so both formats must match; a retried circle stays on the layer named
                    ' for its first radius.
                    Lyr1 = ThisDrawing1.Layers.Add("SlipCirRadius_" & Rad1 & "_" & W1 + 1 & "_" & W2 + 1)
                    ThisDrawing1.ActiveLayer = Lyr1
                    Lyr1.color = 5 + X2

                    Dim Retry1 As Boolean = False
                    Dim Tries As Integer = 0

                    Do
                        Retry1 = False
                        Try
                            ' The sums are reset at the start of every attempt, so a failed
                            ' attempt leaves nothing in them.
                            Cu = 0
                            ENN = 0
                            TEE = 0
                            If MelneraForm.rbDrawDownNormal.Checked = True Or MelneraForm.rbDrawDownEQ.Checked = True Then
                                ' AddArc angles are radians measured counterclockwise. 3.5 to 0.25
                                ' runs from about 200° through 270° to 14°, and 3 to 6 from about
                                ' 172° to 344°, so both branches draw the lower part of the
                                ' circle.
                                ARC11 = ThisDrawing1.ModelSpace.AddArc(objLocusPt, Rad1, 3.5, 0.25)
                            ElseIf MelneraForm.rbSteadySeepageNormal.Enabled = True Or MelneraForm.rbSteadySeepageEQ.Checked = True Then
                                ARC11 = ThisDrawing1.ModelSpace.AddArc(objLocusPt, Rad1, 3, 6)
                            End If

                            LocusPoint = ModSpace1.AddPoint(objLocusPt)

                            LocusPoint.Layer = "0"

                            ArcEnds_Line = ModSpace1.AddLine(ARC11.StartPoint, ARC11.EndPoint)

                            ArcArray(0) = ARC11
                            ArcArray(1) = ArcEnds_Line

                            PrintLine(1, "Arc Length:", TAB(), "Cu:", TAB(), "Mtrl:", TAB(), "Cohesion:")
                            PrintLine(1)

                            For Each objClosedLWnPoly In SelSet1

                                BP1 = ARC11.IntersectWith(objClosedLWnPoly, AcExtendOption.acExtendNone)

                                ' IntersectWith returns an empty array when the arc misses a body,
                                ' so only bodies the arc crosses add to Cu.
                                If UBound(BP1) >= 0 Then
                                    ' Reset before CalculateArcLen so the length read afterwards
                                    ' belongs to this body alone.
                                    Arc2Length = 0
                                    Call CalculateArcLen(1)
                                    objClosedLWnPoly.GetXData("", xtypeOut, xdataOut)

                                    ' xdataOut(1) is the 1010 triple written by SetXData, so index
                                    ' 1 is cohesion. For example, 4.2 of arc in a body with
                                    ' cohesion 15 adds 63 to Cu.
                                    PrintLine(1, Math.Round(Arc2Length, 2), TAB(), Math.Round(Arc2Length * xdataOut(1)(1), 0), TAB(), xdataOut(0), TAB(), xdataOut(1)(1))
                                    Cu = Cu + Arc2Length * xdataOut(1)(1)
                                End If
                            Next objClosedLWnPoly


                            PrintLine(1)


                            PrintLine(1, "Seg", TAB(), "Area", TAB(), "Theta", TAB(), "Density", TAB(), "N-Tan(Phi)", TAB(), "T: ", TAB(), "Phi", TAB(), "Matrl")
                            PrintLine(1)
                            ' Drawdown cases go to AnalysisUS; all other cases go to AnalysisDS.
                            If MelneraForm.rbDrawDownEQ.Checked = True Or MelneraForm.rbDrawDownNormal.Checked = True Then
                                AnalysisUS(1)
                            Else
                                AnalysisDS(1)
                            End If
                        Catch ex As Exception
                            ' An exception in the attempt retries with the radius 0.01 larger, ten
                            ' times at most; an error that outlasts them ends the analysis.
                            Tries = Tries + 1
                            If Tries > 10 Then Throw
                            Retry1 = True
                            Rad1 = Rad1 + 0.01
                        End Try
                    Loop While Retry1 = True
                Next X2
            Next W2

        Next W1
        ' Reports the lowest factor of safety and its radius and centre, then closes file 1.
        PrintLine(1, "LOWEST FACTOR OF SAFETY:" & LFS & ", AT RADIUS:" & LR & "m; @ Centre:X=" & LCx & ", Y:=" & LCy)
        PrintLine(1)
        PrintLine(1, "This Programme is developed by AEC Logic Private Limited")
        FileClose(1)

        ' Point style and size are set so the locus points drawn at each centre can be seen.
        ThisDrawing1.SetVariable("PDMODE", 34)
        ThisDrawing1.SetVariable("PDSIZE", 0.1)
        ThisDrawing1.Application.Update()
        ' Turns on and activates the layer of the circle recorded as lowest.
        ThisDrawing1.Layers.Item("SlipCirRadius_" & LR & "_" & LW1 + 1 & "_" & LW2 + 1).LayerOn = True
        ThisDrawing1.ActiveLayer = ThisDrawing1.Layers.Item("SlipCirRadius_" & LR & "_" & LW1 + 1 & "_" & LW2 + 1)
        MelneraForm.Show()
    End Sub
    ''' <summary>
    ''' Stores a material on an entity as extended data under the application name Body: a 1010
    ''' group with density, cohesion and phi in that order, then a 1000 string with the name. The
    ''' sweep reads cohesion from position 1 of that triple, so the order must not change.
    ''' </summary>
    Sub SetXData(ByRef ENTRY As AcadEntity, ByVal MaterialName As String, ByVal Density As Double, ByVal Cee As Double, ByVal Phi As Double)
        DataType = New Short(2) {}
        Data = New Object(2) {}

        DataType(0) = 1001
        Data(0) = "Body"

        reals3(0) = Density
        reals3(1) = Cee
        reals3(2) = Phi

        DataType(1) = 1010
        Data(1) = VB6.CopyArray(reals3)

        DataType(2) = 1000
        Data(2) = MaterialName

        ENTRY.SetXData(DataType, Data)
    End Sub
End Module
