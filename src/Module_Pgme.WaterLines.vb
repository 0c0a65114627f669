Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports MessageBox
Imports System.Math
Imports System.Convert
Imports AECLogicAcad.AeclApplication.ApplicationServices.Application

Partial Module Module_Pgme

    Sub JoinWaterLines(ByVal WaterLines() As AcadLWPolyline, ByVal Reg As AcadRegion, ByVal WaterSlopeLines() As AcadLWPolyline)
        Dim NewLine As AcadLine
        Dim LPt(2), rpt(2), joinpt(3) As Double
        Dim intpt, intpt2 As Object
        LPt(0) = WaterLines(0).Coordinate(0)(0) : LPt(1) = WaterLines(0).Coordinate(0)(1) : LPt(2) = 0
        rpt(0) = WaterLines(0).Coordinate(1)(0) : rpt(1) = WaterLines(0).Coordinate(1)(1) : rpt(2) = 0
        NewLine = ThisDrawing1.ModelSpace.AddLine(LPt, rpt)
        ' acExtendNone counts only crossings on the segment itself. The flat x, y, z result means
        ' indices 0 and 1 give the first crossing.
        intpt = Reg.IntersectWith(NewLine, AcExtendOption.acExtendNone)
        NewLine.Delete()
        LPt(0) = WaterLines(2).Coordinate(0)(0) : LPt(1) = WaterLines(2).Coordinate(0)(1) : LPt(2) = 0
        rpt(0) = WaterLines(2).Coordinate(1)(0) : rpt(1) = WaterLines(2).Coordinate(1)(1) : rpt(2) = 0
        NewLine = ThisDrawing1.ModelSpace.AddLine(LPt, rpt)
        intpt2 = Reg.IntersectWith(NewLine, AcExtendOption.acExtendNone)
        NewLine.Delete()
        joinpt(0) = intpt(0) : joinpt(1) = intpt(1) : joinpt(2) = intpt2(0) : joinpt(3) = intpt2(1)
        WaterSlopeLines(0) = ThisDrawing1.ModelSpace.AddLightWeightPolyline(joinpt)

        LPt(0) = WaterLines(1).Coordinate(0)(0) : LPt(1) = WaterLines(1).Coordinate(0)(1) : LPt(2) = 0
        rpt(0) = WaterLines(1).Coordinate(1)(0) : rpt(1) = WaterLines(1).Coordinate(1)(1) : rpt(2) = 0
        NewLine = ThisDrawing1.ModelSpace.AddLine(LPt, rpt)
        intpt = Reg.IntersectWith(NewLine, AcExtendOption.acExtendNone)
        NewLine.Delete()
        joinpt(0) = intpt(0) : joinpt(1) = intpt(1) : joinpt(2) = intpt2(0) : joinpt(3) = intpt2(1)
        WaterSlopeLines(1) = ThisDrawing1.ModelSpace.AddLightWeightPolyline(joinpt)
    End Sub

End Module
