Imports System.IO

Public Class HelpTests
    ''' <summary>Help > About shows the settings' texts; Help > Contents has help.chm beside the program.</summary>
    <Fact>
    Public Sub AboutShowsTheProductAndHelpFileLiesBesideTheProgram()
        Dim labels As String = Nothing
        ' The About step polls until the dialog is visible, and the next step waits for it to
        ' close before Contents is clicked.
        RunProgram(AddressOf StartTrial, AddressOf BodyGeometryReady,
                   DoStep(Sub() Main.ToolStripMenuItem12.PerformClick()),
                   Function()
                       Dim f As Form = Dialog("frmAbout")
                       If f Is Nothing OrElse Not f.Visible Then Return False
                       labels = String.Join("|", AllControls(f).OfType(Of Label).Select(Function(l) l.Text))
                       Click(f, "OK")
                       Return True
                   End Function,
                   Function() Dialog("frmAbout") Is Nothing,
                   DoStep(Sub() Main.ToolStripMenuItem11.PerformClick()))
        Dim settings As SlopeAnaly.My.MySettings = SlopeAnaly.My.MySettings.Default
        ' The label texts are joined with "|", so each setting must appear within some label.
        For Each text As String In {settings.ProductTitle, "Version 1.0.0.0", settings.Description, settings.Company, settings.RegisteredTo, settings.Warning}
            Assert.Contains(text, labels)
        Next
        ' Read as ASCII from the working folder. "ITSF" is the CHM file signature, and "/help.htm"
        ' shows that the archive holds that page.
        Dim chm As String = Text.Encoding.ASCII.GetString(File.ReadAllBytes("help.chm"))
        Assert.StartsWith("ITSF", chm)
        Assert.Contains("/help.htm", chm)
    End Sub
End Class
