Imports System.IO

Public Class AnalyzeTests
    ''' <summary>Steps from the start through Next to the Material panel, with the default data.</summary>
    Friend Shared Function ToMaterial(ByVal folder As String) As Func(Of Boolean)()
        Return {AddressOf StartTrial, AddressOf BodyGeometryReady,
                DoStep(Sub() Press(Main.btnBodySpecNext)), PickFolder(folder),
                Answer("", "OK"), Answer("", "OK"), Answer("If you want", "OK")}
    End Function

    Friend Shared Function ToAnalyzer(ByVal folder As String) As Func(Of Boolean)()
        Return ToMaterial(folder).Concat({DoStep(Sub() Press(Main.btnMatSpecNext)), DoStep(Sub() Press(Main.btnIniValNext))}).ToArray()
    End Function

    ''' <summary>Job 6: Auto Run, Draw Down Normal, writes its output file in the drawing's folder.</summary>
    <Fact>
    Public Sub AutoRunWritesOutputFile()
        Dim folder As String = NewFolder("Dam2")
        RunProgram(ToAnalyzer(folder).Concat({
                   DoStep(Sub()
                              Main.rbDrawDownNormal.Checked = True
                              Main.chkAutoRun.Checked = True
                              Press(Main.btnAnalyze)
                          End Sub),
                   Answer("Auto Run", "OK"), Answer("Output File", "OK"), Answer("DONE", "OK")}).ToArray())
        Dim text As String = File.ReadAllText(Path.Combine(folder, "1.Output_Drawdown_Normal.txt"))
        Console.WriteLine(text)
    End Sub
End Class
