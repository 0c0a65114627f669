Imports System.IO

Public Class InitialValuesTests
    ''' <summary>The boxes filter keys and normalise on leaving; Save Settings writes APPData.xml for the next start.</summary>
    <Fact>
    Public Sub SaveSettingsWritesTheValuesForTheNextStart()
        ' Save Settings overwrites this file in the working folder, so the Finally block restores
        ' the original.
        Dim saved As String = File.ReadAllText("APPData.xml")
        Try
            RunProgram(AnalyzeTests.ToMaterial(NewFolder("Dam5")).Concat({
                DoStep(Sub() Press(Main.btnMatSpecNext)),
                Function() Main.pnlInitialValues.Visible,
                DoStep(Sub()
                           ' "." is refused once the text already holds one. When the text is
                           ' selected, typing replaces it, so "." passes again.
                           Assert.Equal({False, True, True}, {KeyPasses(Main.txtIR, "a"c), KeyPasses(Main.txtIR, "5"c), KeyPasses(Main.txtIR, "."c)})
                           Main.txtIR.Text = "24.50"
                           Raise(Main.txtIR, "OnLeave", EventArgs.Empty)
                           Assert.False(KeyPasses(Main.txtIR, "."c))
                           Main.txtIR.SelectAll()
                           Assert.True(KeyPasses(Main.txtIR, "."c))
                           Main.txtRI.Text = "x"
                           Raise(Main.txtRI, "OnLeave", EventArgs.Empty)
                           ' Leaving a box normalises it: 24.50 becomes 24.5, and a non-number
                           ' becomes 0.00.
                           Assert.Equal({"24.5", "0.00"}, {Main.txtIR.Text, Main.txtRI.Text})
                           Assert.True(Main.Command1.Enabled)
                           ' After saving, the button turns disabled, and the next step waits for
                           ' that.
                           Press(Main.Command1)
                       End Sub),
                Function() Not Main.Command1.Enabled,
                DoStep(Sub() Press(Main.btnIniValNext)),
                Function() Main.pnlAnalyzer.Visible,
                DoStep(Sub() Press(Main.btnAnalyBack)),
                Function() Main.pnlInitialValues.Visible}).ToArray())
            ' A second, fresh run reads the saved file, so the boxes start with the values written
            ' above.
            RunProgram(AddressOf StartTrial, AddressOf BodyGeometryReady,
                       DoStep(Sub() Assert.Equal({"24.5", "0.00", "3"}, {Main.txtIR.Text, Main.txtRI.Text, Main.txtNI.Text})))
        Finally
            File.WriteAllText("APPData.xml", saved)
        End Try
    End Sub
End Class
