Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Drives the whole program through RunProgram with arrays of steps, each a Func(Of Boolean), and
''' checks the output files the analyses write.
''' </summary>
Public Class AnalyzeTests
    ''' <summary>Steps from the start through Next to the Material panel, with the default data.</summary>
    Friend Shared Function ToMaterial(ByVal folder As String) As Func(Of Boolean)()
        ' The steps follow the screens in order: StartTrial, BodyGeometryReady, Next, the folder
        ' choice, then three messages confirmed with OK, the last one containing "If you want".
        Return {AddressOf StartTrial, AddressOf BodyGeometryReady,
                DoStep(Sub() Press(Main.btnBodySpecNext)), PickFolder(folder),
                Answer("", "OK"), Answer("", "OK"), Answer("If you want", "OK")}
    End Function

    Friend Shared Function ToAnalyzer(ByVal folder As String) As Func(Of Boolean)()
        ' Builds on ToMaterial and adds the Next buttons of the material and initial value panels,
        ' so steps appended after these start past both panels.
        Return ToMaterial(folder).Concat({DoStep(Sub() Press(Main.btnMatSpecNext)), DoStep(Sub() Press(Main.btnIniValNext))}).ToArray()
    End Function

    ''' <summary>The steps of one analysis: the load case, Auto Run or a picked centre, Analyze and its messages.</summary>
    Friend Shared Function Analyze(ByVal loadCase As Func(Of RadioButton), Optional ByVal centre As Double() = Nothing) As Func(Of Boolean)()
        Dim steps As New List(Of Func(Of Boolean)) From {
            DoStep(Sub()
                       loadCase().Checked = True
                       ' Auto Run is on exactly when no centre is given, and the message expected
                       ' after Analyze depends on that choice.
                       Main.chkAutoRun.Checked = centre Is Nothing
                       Press(Main.btnAnalyze)
                   End Sub)}
        If centre Is Nothing Then
            steps.Add(Answer("Auto Run", "OK"))
        Else
            ' Without Auto Run the program asks for the initial centre; GivePoint supplies
            ' centre(0) as x and centre(1) as y.
            steps.Add(Answer("Select point of initial centre", "OK"))
            steps.Add(GivePoint(centre(0), centre(1)))
        End If
        ' Both paths end with the output file message and then DONE, each confirmed with OK.
        steps.Add(Answer("Output File", "OK"))
        steps.Add(Answer("DONE", "OK"))
        Return steps.ToArray()
    End Function

    Private Shared Function Numbers(ByVal text As String, ByVal pattern As String) As List(Of Double)
        ' Group 1 of every match is parsed with the invariant culture, so a point is the decimal
        ' separator whatever the machine's locale.
        Return Regex.Matches(text, pattern).Cast(Of Match).Select(Function(m) Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)).ToList()
    End Function

    ''' <summary>
    ''' Checks an output file's figures against their rules: each circle's C is its arc lengths times
    ''' their Cee, FS = |(C + N) / T|, and the lowest FS line names the smallest FS of the file.
    ''' Returns the FS of each circle.
    ''' </summary>
    Private Shared Function CheckedFactors(ByVal file As String) As List(Of Double)
        Dim text As String = IO.File.ReadAllText(file)
        ' Splitting on "Arc Length:" and skipping the first piece leaves one piece per circle,
        ' running from its heading up to the next heading.
        Dim circles As String() = text.Split(New String() {"Arc Length:"}, StringSplitOptions.None).Skip(1).ToArray()
        Assert.NotEmpty(circles)
        Dim factors As New List(Of Double)
        For Each c As String In circles
            ' Only the text before "Seg" is scanned. Each line made of a number, an integer, a
            ' word and a number adds first × last, so a line "3.5 2 Clay 20" adds 70.
            Dim arcs As Double = Regex.Matches(c.Split(New String() {"Seg"}, StringSplitOptions.None)(0), "(?m)^\s*([\d.]+)\s+-?\d+\s+\S+\s+([\d.]+)\s*$").Cast(Of Match).Sum(Function(m) CDbl(m.Groups(1).Value) * CDbl(m.Groups(2).Value))
            Dim cu As Double = Numbers(c, "C: (-?[\d.]+)")(0), n As Double = Numbers(c, "N: (-?[\d.]+)")(0), t As Double = Numbers(c, "T: (-?[\d.]+)")(0)
            ' The FS pattern has no minus sign, so it matches only a non-negative printed FS.
            Dim fs As Double = Numbers(c, "FS: ([\d.]+)")(0)
            ' C may differ from that sum by at most 2 either way. FS may differ by 1% from |(C +
            ' N) / T|: with C 100, N 50 and T -75, FS must lie between 1.98 and 2.02.
            Assert.InRange(cu, arcs - 2, arcs + 2)
            Assert.InRange(fs, Math.Abs((cu + n) / t) * 0.99, Math.Abs((cu + n) / t) * 1.01)
            factors.Add(fs)
        Next
        Assert.Contains("File Path of Drg :" & ThisDrawing1.FullName, text)
        ' The lowest factor must equal the smallest circle FS exactly, so the file must print it
        ' with the same digits.
        Dim lowest As Double = Numbers(text, "LOWEST FACTOR OF SAFETY:([\d.]+)")(0)
        Assert.Equal(factors.Min(), lowest)
        ' The radius on the capitalised AT RADIUS line, not the circles' "At Radius:" lines, must
        ' appear in the active layer's name after "SlipCirRadius_" and before another underscore.
        Dim radius As String = Regex.Match(text, "AT RADIUS:([\d.]+)m").Groups(1).Value
        Assert.StartsWith("SlipCirRadius_" & radius & "_", ThisDrawing1.ActiveLayer.Name)
        Return factors
    End Function

    ''' <summary>Auto Run for each of the four load cases writes its output file in the drawing's folder.</summary>
    <Fact>
    Public Sub EachLoadCaseWritesItsOutputFile()
        Dim folder As String = NewFolder("Dam6")
        ' files and cases are paired by index, not by the number in each name: drawdown normal
        ' writes 1., drawdown earthquake 3., steady seepage normal 2. and steady seepage
        ' earthquake 4.
        Dim files As String() = {"1.Output_Drawdown_Normal.txt", "3.Output_Drawdown_Earthquake.txt", "2.Output_SteadySeepage_Normal.txt", "4.Output_SteadySeepage_Earthquake.txt"}
        Dim cases As Func(Of RadioButton)() = {Function() Main.rbDrawDownNormal, Function() Main.rbDrawDownEQ, Function() Main.rbSteadySeepageNormal, Function() Main.rbSteadySeepageEQ}
        ' All steps are built before RunProgram runs them, so each check step is placed after the
        ' analysis steps whose file it reads.
        Dim steps As New List(Of Func(Of Boolean))(ToAnalyzer(folder))
        For i As Integer = 0 To 3
            Dim file As String = Path.Combine(folder, files(i))
            steps.AddRange(Analyze(cases(i)))
            ' The drawdown cases expect the first centre at x -22 and the steady seepage cases at
            ' x 22, each written in its own text layout.
            Dim firstCentre As String = If(i < 2, "Centre X: -22,Y: 11;", "Centre:X 22,Y: 11;")
            steps.Add(DoStep(Sub()
                                 ' Each output file must hold 12 circles, and every one of them
                                 ' must pass CheckedFactors.
                                 Assert.Equal(12, CheckedFactors(file).Count)
                                 Assert.Contains("At Radius:22 m; & " & firstCentre, IO.File.ReadAllText(file))
                             End Sub))
        Next
        RunProgram(steps.ToArray())
    End Sub

    ''' <summary>Without Auto Run the grid of circles starts at the centre the user picks.</summary>
    <Fact>
    Public Sub PickedCentreStartsTheGrid()
        Dim folder As String = NewFolder("Dam6p")
        ' Centre (-25, 12) is picked instead of using Auto Run, and only the drawdown normal case
        ' runs.
        RunProgram(ToAnalyzer(folder).Concat(Analyze(Function() Main.rbDrawDownNormal, {-25, 12})).ToArray())
        Dim text As String = File.ReadAllText(Path.Combine(folder, "1.Output_Drawdown_Normal.txt"))
        ' The first circle must use the picked centre, and another circle must use the centre 2 to
        ' the right and 2 up from it.
        Assert.Contains("At Radius:22 m; & Centre X: -25,Y: 12;", text)
        Assert.Contains("Centre X: -23,Y: 14;", text)
    End Sub

    ''' <summary>An analysis that cannot go on, over a zone without a material or without a piezo line, ends and gives the panel back.</summary>
    <Fact>
    Public Sub AnalysisThatCannotGoOnEnds()
        Dim folder As String = NewFolder("Dam6f")
        RunProgram(ToAnalyzer(folder).Concat({
                   DoStep(Sub()
                              ' A closed rectangle from x -30 to -10 and y -20 to 0, with no XData
                              ' set on it, is the zone without a material.
                              ModSpace1.AddLightWeightPolyline(New Double() {-30, -20, -10, -20, -10, 0, -30, 0}).Closed = True
                              Main.rbDrawDownNormal.Checked = True
                              Main.chkAutoRun.Checked = True
                              Press(Main.btnAnalyze)
                          End Sub),
                   Answer("Auto Run", "OK"),
                   DoStep(Sub()
                              ' That run must end without a lowest factor line in its output file.
                              Assert.DoesNotContain("LOWEST", File.ReadAllText(Path.Combine(folder, "1.Output_Drawdown_Normal.txt")))
                              ' Exactly one polyline may have constant width 0.511, or Single
                              ' throws; it is taken as the piezo line, and deleting it makes the
                              ' next Analyze stop with the missing piezo line message.
                              Drawn(Of Autodesk.AutoCAD.Interop.Common.AcadLWPolyline)("LWPolyline").Single(Function(p) p.ConstantWidth = 0.511).Delete()
                              Press(Main.btnAnalyze)
                          End Sub),
                   Answer("Piezo Line is missing", "OK"),
                   Function() MessageText() Is Nothing AndAlso Main.pnlAnalyzer.Visible}).ToArray())
    End Sub

    ''' <summary>An earthquake coefficient of 0 gives the normal case's factors; another moves them.</summary>
    <Fact>
    Public Sub EarthquakeCoefficientMovesTheFactors()
        Dim folder As String = NewFolder("Dam6e")
        ' These lists are filled inside steps and read only after RunProgram returns, so the
        ' asserts below need every step to have run by then.
        Dim normal, quakeZero, quake As List(Of Double)
        RunProgram(ToAnalyzer(folder).Concat(Analyze(Function() Main.rbSteadySeepageNormal)).Concat({
                   DoStep(Sub()
                              normal = CheckedFactors(Path.Combine(folder, "2.Output_SteadySeepage_Normal.txt"))
                              ' A coefficient of 0 must leave the earthquake factors equal to the
                              ' normal ones; the later value 0.2 must change them.
                              Main.txtEC.Text = "0"
                          End Sub)}).Concat(Analyze(Function() Main.rbSteadySeepageEQ)).Concat({
                   DoStep(Sub()
                              ' Both earthquake runs write the same file, so each result is read
                              ' in the step right after its own run, before the next run
                              ' overwrites it.
                              quakeZero = CheckedFactors(Path.Combine(folder, "4.Output_SteadySeepage_Earthquake.txt"))
                              Main.txtEC.Text = "0.2"
                          End Sub)}).Concat(Analyze(Function() Main.rbSteadySeepageEQ)).Concat({
                   DoStep(Sub() quake = CheckedFactors(Path.Combine(folder, "4.Output_SteadySeepage_Earthquake.txt")))}).ToArray())
        ' List equality compares each factor exactly and in circle order, so the earthquake run
        ' with 0 must print the same digits for every circle.
        Assert.Equal(normal, quakeZero)
        Assert.NotEqual(normal, quake)
    End Sub
End Class
