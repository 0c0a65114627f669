''' <summary>
''' Fills the About box when the form loads: the title, description, company, registration and
''' warning labels come from application settings, and the version comes from the assembly. Clicking
''' OK closes the form.
''' </summary>
Public NotInheritable Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Settings.ProductTitle
        lblTitle.Text = My.Settings.ProductTitle
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        lblDescription.Text = My.Settings.Description
        lblCompany.Text = My.Settings.Company
        lblRegisteredTo.Text = "Registered to: " & My.Settings.RegisteredTo
        lblWarning.Text = My.Settings.Warning
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
