Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as a user does, through Module_Pgme.main and the trial dialog, and plays the
''' user's part from a timer on the program's own thread: each step runs on each tick until it
''' returns True. Clicks are posted, so a modal dialog they open is answered by later steps.
''' </summary>
Friend Module AppDriver
    Friend ReadOnly HideFile As String = (Environment.GetFolderPath(Environment.SpecialFolder.System) & "\aepols.asd").Replace("\"c, Path.DirectorySeparatorChar)

    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread

    ''' <summary>
    ''' Runs the action on the one thread that holds all the windows of the test run: Mono's
    ''' Windows Forms posts a BackgroundWorker's completion to the first thread that made a window.
    ''' </summary>
    Friend Function OnUi(ByVal action As Action, Optional ByVal seconds As Integer = 30) As Boolean
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(Sub()
                                          For Each a As Action In work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub)
                uiThread.IsBackground = True
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim finished As New ManualResetEventSlim()
        Dim failure As Exception = Nothing
        work.Add(Sub()
                     Try
                         action()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     finished.Set()
                 End Sub)
        If Not finished.Wait(TimeSpan.FromSeconds(seconds)) Then Return False
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return True
    End Function

    Friend Sub RunProgram(ByVal ParamArray steps() As Func(Of Boolean))
        File.Delete(HideFile)
        isSaved = False
        isInOpenMode = False
        Dim failure As Exception = Nothing
        Dim done As Integer = 0
        Dim ended As Boolean = OnUi(
            Sub()
                Dim timer As New Windows.Forms.Timer With {.Interval = 100}
                Dim finished As Boolean = False
                AddHandler timer.Tick,
                    Sub()
                        If done >= steps.Length Then
                            If Not finished Then
                                finished = True
                                Return
                            End If
                            timer.Stop()
                            For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToArray()
                                f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                            Next
                            Return
                        End If
                        Try
                            If steps(done)() Then done += 1
                        Catch ex As Exception
                            failure = New Exception("Step " & (done + 1) & " failed", ex)
                            done = steps.Length + 1
                        End Try
                    End Sub
                timer.Start()
                Module_Pgme.main()
                timer.Dispose()
                SlopeAnaly.My.MyProject.Forms.MelneraForm = Nothing
            End Sub)
        If failure IsNot Nothing Then Throw failure
        Assert.True(ended, "The program did not end; it stopped at step " & done)
        Assert.Equal(steps.Length, done)
    End Sub

    ''' <summary>The program's main window, its default instance on this thread.</summary>
    Friend ReadOnly Property Main() As SlopeAnaly.MelneraForm
        Get
            Return SlopeAnaly.My.MyProject.Forms.MelneraForm
        End Get
    End Property

    ''' <summary>The open dialog with that name, or Nothing.</summary>
    Friend Function Dialog(ByVal name As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = name OrElse f.GetType().Name = name)
    End Function

    ''' <summary>Clicks the button with that text in the form, as a user does.</summary>
    Friend Sub Click(ByVal f As Control, ByVal text As String)
        Dim b As Button = AllControls(f).OfType(Of Button).First(Function(x) x.Text.Replace("&", "") = text)
        f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
    End Sub

    ''' <summary>Presses the button, as a user does.</summary>
    Friend Sub Press(ByVal b As Button)
        b.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
    End Sub

    Friend Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) New Control() {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>The trial dialog's Trial button, as on a new install.</summary>
    Friend Function StartTrial() As Boolean
        Dim f As Form = Dialog("TrialMaker")
        If f Is Nothing Then Return False
        Click(f, "Trial")
        Return True
    End Function

    ''' <summary>True once the worker has drawn and "Next" is enabled.</summary>
    Friend Function BodyGeometryReady() As Boolean
        Return Main.Visible AndAlso Main.btnBodySpecNext.Enabled AndAlso Main.btnBodySpecNext.Text = "Next"
    End Function

    ''' <summary>The text of an open message box, or Nothing.</summary>
    Friend Function MessageText() As String
        Dim f As Form = Dialog("MessageBoxForm")
        If f Is Nothing Then Return Nothing
        Return String.Join(" ", f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f))))
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as Windows Forms does for a user.</summary>
    Friend Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Type() {e.GetType()}, Nothing).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>Types the text into a grid cell and leaves the cell, as a user does (posted).</summary>
    Friend Sub EditCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        grid.BeginInvoke(New MethodInvoker(Sub()
                                               grid.CurrentCell = grid.Rows(row).Cells(column)
                                               grid.BeginEdit(True)
                                               grid.EditingControl.Text = text
                                               grid.NotifyCurrentCellDirty(True)
                                               grid.EndEdit()
                                           End Sub))
    End Sub

    ''' <summary>True once the key filter lets the key through.</summary>
    Friend Function KeyPasses(ByVal box As TextBox, ByVal key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        Raise(box, "OnKeyPress", e)
        Return Not e.Handled
    End Function

    ''' <summary>Answers the open message box that holds the text, keeping what it said.</summary>
    Friend Function Answer(ByVal holds As String, ByVal button As String, Optional ByVal said As List(Of String) = Nothing) As Func(Of Boolean)
        Return Function()
                   Dim text As String = MessageText()
                   If text Is Nothing OrElse Not text.Contains(holds) Then Return False
                   If said IsNot Nothing Then said.Add(text)
                   Click(Dialog("MessageBoxForm"), button)
                   Return True
               End Function
    End Function

    ''' <summary>Picks the folder (under the home folder) in the folder dialog's tree and presses OK.</summary>
    Friend Function PickFolder(ByVal folder As String) As Func(Of Boolean)
        Return Function()
                   Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) AllControls(x).OfType(Of TreeView).Any())
                   If f Is Nothing Then Return False
                   Dim tree As TreeView = AllControls(f).OfType(Of TreeView).First()
                   tree.GetType().GetProperty("SelectedPath").SetValue(tree, folder)
                   Click(f, "OK")
                   Return True
               End Function
    End Function

    ''' <summary>Types the file's path into the open dialog's name box and presses Open.</summary>
    Friend Function OpenFile(ByVal file As String) As Func(Of Boolean)
        ' Mono's dialog falls back to the Desktop when its last folder is gone, and stops on a message if that is missing too.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Return Function()
                   Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) AllControls(x).OfType(Of Button).Any(Function(b) b.Text.Replace("&", "") = "Open"))
                   If f Is Nothing Then Return False
                   AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = file
                   Click(f, "Open")
                   Return True
               End Function
    End Function

    ''' <summary>Types "x,y" into the stand-in's point prompt and presses OK.</summary>
    Friend Function GivePoint(ByVal x As Double, ByVal y As Double) As Func(Of Boolean)
        Return Function()
                   Dim f As Form = Dialog("PointPrompt")
                   If f Is Nothing Then Return False
                   AllControls(f).First(Function(c) c.Name = "PointText").Text = x & "," & y
                   Click(f, "OK")
                   Return True
               End Function
    End Function

    ''' <summary>Runs an action once, as a step.</summary>
    Friend Function DoStep(ByVal action As Action) As Func(Of Boolean)
        Return Function()
                   action()
                   Return True
               End Function
    End Function

    ''' <summary>The entities of that DXF type in the program's drawing, through a selection set.</summary>
    Friend Function Drawn(Of T)(ByVal type As String) As List(Of T)
        Dim s As AcadSelectionSet = ThisDrawing1.SelectionSets.Add("test" & Guid.NewGuid().ToString("N"))
        s.Select(AcSelect.acSelectionSetAll, , , New Short() {0}, New Object() {type})
        Dim list As List(Of T) = s.Cast(Of T).ToList()
        s.Delete()
        Return list
    End Function

    ''' <summary>Reads or sets a module-level variable of Module_Pgme, as the module's own routines do.</summary>
    Friend Property ModuleValue(ByVal name As String) As Object
        Get
            Return GetType(Module_Pgme).GetField(name, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        End Get
        Set(ByVal value As Object)
            GetType(Module_Pgme).GetField(name, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(Nothing, value)
        End Set
    End Property

    ''' <summary>A new, empty drawing of the stand-in, as the worker opens it, with the default data.</summary>
    Friend Sub NewDrawing()
        Acad_Appln = New AcadApplication
        ThisDrawing1 = Acad_Appln.ActiveDocument
        ModSpace1 = ThisDrawing1.ModelSpace
        OnUi(Sub()
                 Using f As New SlopeAnaly.MelneraForm()
                     f.InitializeData()
                 End Using
             End Sub)
    End Sub

    Friend Function Area(ByVal p As AcadLWPolyline) As Double
        Dim r As AcadRegion = Nothing
        ConvertPolylineToRegion(p, r)
        Area = r.Area
        r.Delete()
    End Function

    Friend Function NewFolder(ByVal name As String) As String
        Dim dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "slopeanaly-tests", Guid.NewGuid().ToString("N").Substring(0, 8), name)
        Directory.CreateDirectory(dir)
        Return dir
    End Function
End Module
