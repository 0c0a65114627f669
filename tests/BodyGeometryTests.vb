Imports System.IO
Imports Autodesk.AutoCAD.Interop.Common

Public Class BodyGeometryTests
    ''' <summary>Job 3: Next saves the drawing in the chosen folder, cuts the zones and lists them.</summary>
    <Fact>
    Public Sub NextCutsZonesAndListsMaterials()
        Dim folder As String = NewFolder("Dam1")
        Dim said As New List(Of String)
        RunProgram(AddressOf StartTrial, AddressOf BodyGeometryReady,
                   DoStep(Sub() Press(Main.btnBodySpecNext)),
                   PickFolder(folder),
                   Answer("", "OK", said), Answer("", "OK", said), Answer("", "OK", said),
                   DoStep(Sub()
                              Assert.True(File.Exists(Path.Combine(folder, "Dam1.dwg")), ThisDrawing1.FullName)
                              Assert.Contains("If you want to add more bodies", said(2))
                              Dim rows As Material.MaterialsRow() = dsMaterials.Materials.Cast(Of Material.MaterialsRow).ToArray()
                              Assert.Equal(9, rows.Length)
                              Assert.All(rows, Sub(r) Assert.Equal({20.0, 30, 35}, {r.Density, r.Cee, r.Phi}))
                              Assert.Equal("Body 1", rows(0).Name)
                              Assert.True(Main.pnlMaterial.Visible)
                          End Sub))
    End Sub
End Class
