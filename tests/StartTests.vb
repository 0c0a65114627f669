Imports Autodesk.AutoCAD.Interop.Common

Public Class StartTests
    ''' <summary>Trial lets the program on; the worker draws the water lines and the bodies.</summary>
    <Fact>
    Public Sub TrialReachesBodyGeometryWithNextEnabled()
        RunProgram(AddressOf StartTrial, AddressOf BodyGeometryReady,
                   DoStep(Sub()
                              Dim polys As List(Of AcadLWPolyline) = Drawn(Of AcadLWPolyline)("LWPolyline")
                              Assert.Equal({0.511, 0.711, 0.711}, polys.Where(Function(p) Not p.Closed).Select(Function(p) p.ConstantWidth))
                              Assert.Equal(4, polys.Where(Function(p) p.Closed).Count())
                              Assert.Equal("22", Main.txtIR.Text)
                              Assert.Equal("0.12", Main.txtEC.Text)
                          End Sub))
    End Sub

    ''' <summary>Without APPData.xml the start says so, and the Body Geometry panel is still made ready.</summary>
    <Fact>
    Public Sub MissingSettingsAreShownAndTheStartGoesOn()
        IO.File.Move("APPData.xml", "APPData.xml.away")
        Try
            RunProgram(AddressOf StartTrial, Answer("APPData.xml", "OK"), AddressOf BodyGeometryReady,
                       DoStep(Sub()
                                  Assert.Equal("", Main.txtIR.Text)
                                  Assert.Same(dsMaterials, Main.BodySpecBindingSource.DataSource)
                              End Sub))
        Finally
            IO.File.Move("APPData.xml.away", "APPData.xml")
        End Try
    End Sub

    ''' <summary>Closing the trial dialog answers Refused, and the program ends without AutoCAD.</summary>
    <Fact>
    Public Sub RefusedEndsProgram()
        Acad_Appln = Nothing
        RunProgram(Function()
                       Dim f As Form = Dialog("TrialMaker")
                       If f Is Nothing Then Return False
                       f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                       Return True
                   End Function)
        Assert.Null(Acad_Appln)
    End Sub
End Class
