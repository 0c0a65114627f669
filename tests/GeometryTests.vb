Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Public Class GeometryTests
    Private Shared Sub NewDrawing()
        Acad_Appln = New AcadApplication
        ThisDrawing1 = Acad_Appln.ActiveDocument
        ModSpace1 = ThisDrawing1.ModelSpace
        Using f As New SlopeAnaly.MelneraForm()
            f.InitializeData()
        End Using
    End Sub

    Private Shared Function Area(ByVal p As AcadLWPolyline) As Double
        Dim r As AcadRegion = Nothing
        ConvertPolylineToRegion(p, r)
        Area = r.Area
        r.Delete()
    End Function

    <Fact>
    Public Sub Dump()
        NewDrawing()
        DrawTrialSection()
        For Each p As AcadLWPolyline In Drawn(Of AcadLWPolyline)("LWPolyline")
            Console.WriteLine(p.Closed & " w=" & p.ConstantWidth & " " & String.Join(" ", CType(p.Coordinates, Double())) & If(p.Closed, " area=" & Area(p), ""))
        Next
        Console.WriteLine("others: " & String.Join(",", Drawn(Of AcadEntity)("Line").Count, Drawn(Of AcadEntity)("Region").Count, Drawn(Of AcadEntity)("Text").Count))
    End Sub
End Class
