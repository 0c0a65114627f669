' Handles the main form's startup and its menu commands, driving AutoCAD through COM interop. On
' load, a trial dialog decides whether the program runs. If it does, the form starts a background
' AutoCAD worker, loads default text values from APPData.xml, seeds the material dataset and binds
' the grids. The unit menus keep kN and Kg mutually exclusive and refresh grid headers and units.
' Open swaps the current AutoCAD drawing for a chosen .dwg and then reads its materials, using the
' shared ThisDrawing1, Acad_Appln and dsMaterials fields.
Imports System.Math
Imports SlopeAnaly.My.Resources
Imports Microsoft.Win32
Imports ValraRenAcad
Imports ProESTPlus
Partial Friend Class MelneraForm
    Inherits System.Windows.Forms.Form

    Public WithEvents btnRefresh As System.Windows.Forms.Button
    Public WithEvents btnMAtSpecBack As System.Windows.Forms.Button
    Public WithEvents btnIniValBack As System.Windows.Forms.Button
    Public WithEvents btnAnalyBack As System.Windows.Forms.Button

    ''' <summary>
    ''' Makes kN the default unit; the load handler later reads tsmKg.Checked to choose sUnits and
    ''' waterDensity.
    ''' </summary>
    Private Sub Form_Initialize_Renamed()
        tsmKN.Checked = True
        tsmKg.Checked = False

    End Sub
    ''' <summary>
    ''' The form stays hidden while the trial dialog runs, so a refused or failed start never shows
    ''' it.
    ''' </summary>
    Private Sub MelneraForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Location = New Point(0, 0)
        pbCADLoading.Visible = True
        pbCADLoading.BringToFront()
        Try
            Me.Hide()
            'Placeholder: supply the product's 24-byte key
            Dim key() As Byte = {&H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8, &H9, &HA, &HB, &HC, &HD, &HE, &HF, &H10, &H11, &H12, &H13, &H14, &H15, &H16, &H17, &H18}
            Dim trial As New TrialMaker("ZaYROLS", _
                                        Application.StartupPath & "\aepols.reg", _
                                        Environment.GetFolderPath(Environment.SpecialFolder.System) & "\aepols.asd", _
                                        "", 1, 7, "155", 19)
            trial.TripleDESKey = key
            ' Any result other than Refused lets startup continue.
            Dim runType As TrialMaker.RunTypes = trial.ShowDialog()
            If runType <> TrialMaker.RunTypes.Refused Then
                Me.Show()
                ' The worker is started before the data is prepared, and the open menu, body grid
                ' and next button are disabled meanwhile, with the button reading "Wait".
                bgAutoCAD.RunWorkerAsync()
                btnBodySpecNext.Text = "Wait"
                tsmnuOpen.Enabled = False
                dgvBodySpec.Enabled = False
                btnBodySpecNext.Enabled = False
                AT = My.Application.Info.Title
                ' Keeps everything up to and including the last backslash, so file names such as
                ' APPData.xml can be appended directly.
                AppPath = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\") + 1)
                Dim myDs As New DataSet
                ' APPData.xml must sit beside the executable. Only the first row of the first
                ' table is read, and it must hold every txt column used below. A missing file, row
                ' or column throws; the error is shown, and the rest of the setup goes on.
                Try
                    myDs.ReadXml(AppPath & "APPData.xml")
                    Dim myDr As DataRow = myDs.Tables(0).Rows(0)
                    txtIR.Text = myDr("txtIR").ToString
                    txtRI.Text = myDr("txtRI").ToString
                    txtNI.Text = myDr("txtNI").ToString
                    txtSW.Text = myDr("txtSW").ToString
                    txtLMX.Text = myDr("txtLMX").ToString
                    txtLMY.Text = myDr("txtLMY").ToString
                    txtLI.Text = myDr("txtLI").ToString
                    txtEC.Text = myDr("txtEC").ToString
                Catch ex As Exception
                    XMessageBox.Show(ex.Message, AT, XMessageBoxButtons.OK, XMessageBoxIcon.Error)
                End Try
                Command1.Enabled = False
                ' InitializeData replaces dsMaterials, so the binding sources are pointed at it
                ' only afterwards; otherwise they would keep the old dataset.
                InitializeData()
                PanelActivate(PanelView.BodySpec)
                BodySpecBindingSource.DataSource = dsMaterials
                BodySpecBindingSource.DataMember = dsMaterials.BodySpec.TableName
                LevelsBindingSource.DataSource = dsMaterials
                LevelsBindingSource.DataMember = dsMaterials.Levels.TableName
                MaterialsBindingSource.DataSource = dsMaterials
                MaterialsBindingSource.DataMember = dsMaterials.Materials.TableName
                ' Kg gives a water density of 1000 and kN gives 10, matching the chosen unit set.
                If tsmKg.Checked = True Then
                    sUnits = "Kg"
                    waterDensity = 1000
                Else
                    sUnits = "kN"
                    waterDensity = 10
                End If
            Else
                Application.Exit()
            End If
        Catch ex As Exception
            ' The error is shown; a program whose form is still hidden ends, as after Refused.
            XMessageBox.Show(ex.Message, AT, XMessageBoxButtons.OK, XMessageBoxIcon.Error)
            If Not Me.Visible Then Application.Exit()
        End Try
    End Sub
    Private Sub MelneraForm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        mnuHelp.Enabled = True
    End Sub
    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem12.Click
        frmAbout.Show(Me)
    End Sub
    ''' <summary>
    ''' Both unit handlers set the check marks first, because SetHedersofMaterialGrid reads
    ''' tsmKN.Checked to pick header text.
    ''' </summary>
    Public Sub mnuKg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuKg.Click, tsmKg.Click
        tsmKN.Checked = False
        tsmKg.Checked = True
        SetHedersofMaterialGrid()
        SetUnits(1)
    End Sub
    ''' <summary>
    ''' Only the density and cohesion headers change with the unit; Phi stays in degrees either way.
    ''' </summary>
    Public Sub SetHedersofMaterialGrid()
        If tsmKN.Checked = True Then
            dgvcDensity.HeaderText = "Density (kN)"
            dgvcCee.HeaderText = "Cee (kN)"
            dgvcPhi.HeaderText = "Phi (Degree)"
        Else
            dgvcDensity.HeaderText = "Density (Kg)"
            dgvcCee.HeaderText = "Cee (Kg)"
            dgvcPhi.HeaderText = "Phi (Degree)"
        End If
    End Sub
    Public Sub mnukN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnukN.Click, tsmKN.Click
        tsmKN.Checked = True
        tsmKg.Checked = False
        SetHedersofMaterialGrid()
        SetUnits(1)
    End Sub
    ''' <summary>
    ''' Each call builds a fresh dataset, so earlier rows are discarded and only one Levels row and
    ''' four BodySpec rows remain.
    ''' </summary>
    Public Sub InitializeData()
        dsMaterials = New Material
        dsMaterials.Levels.AddLevelsRow(0, 0, 0, 257, 251, 250, 260)
        dsMaterials.BodySpec.AddBodySpecRow("Core", 1, 1, 3, 1, 258, 248)
        dsMaterials.BodySpec.AddBodySpecRow("Main Bank/Dam Body", 2.25, 1.5, 6, 0, 260, 248)
        dsMaterials.BodySpec.AddBodySpecRow("Foundation", 0, 0, 100, 0, 248, 230)
        dsMaterials.BodySpec.AddBodySpecRow("COT", -1, -1, 15, 1, 248, 241)

    End Sub
    Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

    End Sub

    ''' <summary>
    ''' isInOpenMode is set and the back button disabled before the dialog, so they stay that way
    ''' even if the user cancels.
    ''' </summary>
    Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click, tsmnuOpen.Click
        Dim fd As OpenFileDialog
        Dim doRetry As Boolean = False
        isInOpenMode = True
        btnMAtSpecBack.Enabled = False
Retry:
        Try
            fd = New OpenFileDialog
            fd.Filter = "Drawings(*.dwg)|*.dwg"
            If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The application object is taken from the current drawing before that drawing is
                ' closed without saving. The new drawing is then opened through the same
                ' application. On a retry that drawing is already closed, so only the open is
                ' repeated.
                If Not doRetry Then
                    Acad_Appln = ThisDrawing1.Application
                    ThisDrawing1.Close(False)
                End If
                ' Cleared after the close step so a later failed open can set it again in the
                ' Catch and skip the close on the next pass.
                doRetry = False
                ThisDrawing1 = Acad_Appln.Documents.Open(fd.FileName)
                ModSpace1 = ThisDrawing1.ModelSpace
                ' AutoCAD is minimised while OpenDrgPlatform runs and maximised again only after
                ' the open succeeds.
                ThisDrawing1.Application.WindowState = Autodesk.AutoCAD.Interop.Common.AcWindowState.acMin
                OpenDrgPlatform(1)

                mnuSet.Enabled = True
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ' Every exception in the block leads to this message. Retry jumps back above the
            ' dialog, so the user picks the file again. Cancel leaves without switching panels.
            If XMessageBox.Show("System resources are not sufficient to open AutoCAD." & Environment.NewLine & _
            "Suggest close some of your opened applications and retry or restart your system to fix the problem.", AT, XMessageBoxButtons.RetryCancel, XMessageBoxIcon.Error) = Windows.Forms.DialogResult.Retry Then
                doRetry = True
            Else
                doRetry = False
                Exit Sub
            End If
        End Try
        If doRetry Then GoTo Retry
        ' Reached only after a drawing has been opened, because every other path exits the method
        ' or jumps back to Retry.
        PanelActivate(PanelView.MaterialSpec)
        ThisDrawing1.Application.WindowState = Autodesk.AutoCAD.Interop.Common.AcWindowState.acMax

        ' The grid is rebound before ReadMaterialSFromACAD so the materials it reads appear in
        ' MaterialsDataGridView.
        MaterialsBindingSource.DataSource = dsMaterials
        MaterialsBindingSource.DataMember = dsMaterials.Materials.TableName
        MaterialsDataGridView.DataSource = MaterialsBindingSource
        ReadMaterialSFromACAD()
    End Sub
    Public Sub mnuQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQuit.Click, ToolStripMenuItem4.Click
        Application.Exit()


    End Sub
    ''' <summary>
    ''' Any exception, from zooming or from ViewProperties, is shown in a message box; the panel
    ''' switch made before it stays in place.
    ''' </summary>
    Public Sub mnuProperties_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProperties.Click, ToolStripMenuItem6.Click
        Try
            PanelActivate(PanelView.MaterialSpec)
            ThisDrawing1.Application.ZoomExtents()
            ThisDrawing1.Application.WindowState = Autodesk.AutoCAD.Interop.Common.AcWindowState.acMax
            ViewProperties(1)
        Catch ex As Exception
            XMessageBox.Show(ex.Message, AT, XMessageBoxButtons.OK, XMessageBoxIcon.Error)
        End Try
    End Sub
End Class
