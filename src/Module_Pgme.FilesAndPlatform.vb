' Prepares the output files, the options file and the AutoCAD drawing before an analysis run. One
' routine creates four empty result files beside the drawing, one for each pairing of steady
' seepage or drawdown with normal or earthquake loading. Another writes fixed option values to
' OptionsTXT.txt in the application folder. The third sets the drawing limits, places a point at
' the origin and zooms to a window around it, relying on ThisDrawing1 and ModSpace1 being set
' already.
Imports System.Math
Imports System.IO
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module Module_Pgme

    '***************************************************************************************************
    '********************************DEFINE PUBLIC VARIABLES********************************************
    '***************************************************************************************************
    '****************************************************************************************************

   '*** THIS ROUTINE IS USED TO CREAT THE FILES THAT WILL CONTAIN RESULTS ***
   Public Sub CreateFilesForOutPut(ByRef x)
       Dim FSO, ts1, ts2, ts3, ts4
       FSO = CreateObject("Scripting.FileSystemObject")
       ' Passing True overwrites any existing file, so each call leaves all four files empty.
       ts1 = FSO.CreateTextFile(ThisDrawing1.Path & "\2.Output_SteadySeepage_Normal.txt", True)
       ts2 = FSO.CreateTextFile(ThisDrawing1.Path & "\1.Output_Drawdown_Normal.txt", True)
       ts3 = FSO.CreateTextFile(ThisDrawing1.Path & "\4.Output_SteadySeepage_Earthquake.txt", True)
       ts4 = FSO.CreateTextFile(ThisDrawing1.Path & "\3.Output_Drawdown_Earthquake.txt", True)
       ts1.Close() : ts2.Close() : ts3.Close() : ts4.Close()
   End Sub

   Public Sub WriteDataToInputFile(ByRef x)

      ' Output mode truncates the file, and FileOpen fails if file number 1 is already open.
      FileOpen(1, My.Application.Info.DirectoryPath & "\OptionsTXT.txt", OpenMode.Output)
      ' Each call writes one line holding a quoted name, a comma and the value, for example
      ' "InitialRadius",22.
      WriteLine(1, "InitialRadius", 22)
      WriteLine(1, "RadiusIncrement", 3)
      WriteLine(1, "NROfIterations", 3)
      WriteLine(1, "SliceWidth", 3)
      WriteLine(1, "LocusX", 2)
      WriteLine(1, "LocusY", 2)
      WriteLine(1, "LocusIncrement", 2)
      WriteLine(1, "EQcoefft", 0.12)

      FileClose(1)
   End Sub
   '**********************************************************************************************************
   Public Sub OpenDrgPlatform(ByRef x)

      Dim InsertionPoint(2) As Double, MyPoint As AcadPoint, Limits(3) As Double, LimitMin(2) As Double, LimitMax(2) As Double

      ' Every later error is skipped silently, so a failed step leaves the drawing partly set up
      ' with no report.
      On Error Resume Next
      ' Reassigning the active viewport makes AutoCAD apply changes made to it; the same is done
      ' after setting the grid spacing.
      ThisDrawing1.ActiveViewport = ThisDrawing1.ActiveViewport
      ' Limits holds min X, min Y, max X, max Y: a 200 by 100 area centred on the origin.
      Limits(0) = -100 : Limits(1) = -50
      Limits(2) = 100 : Limits(3) = 50
      ThisDrawing1.Limits = VB6.CopyArray(Limits)
      ThisDrawing1.Regen(AcRegenType.acActiveViewport)

        ' Define the 3D coordinates for the point object.
        InsertionPoint(0) = 0 : InsertionPoint(1) = 0 : InsertionPoint(2) = 0

        ' Create a new point object in model space.
        MyPoint = ModSpace1.AddPoint(InsertionPoint)
        ThisDrawing1.ActiveViewport.SetGridSpacing(1, 1)
        ThisDrawing1.ActiveViewport = ThisDrawing1.ActiveViewport
        ThisDrawing1.Application.Update()
        ThisDrawing1.SetVariable("PDMODE", 34)
        ThisDrawing1.SetVariable("PDSIZE", 1)

        ' The zoom window spans -25 to 25 in X and -15 to 15 in Y, a 50 by 30 view inside the
        ' limits.
        LimitMin(0) = -25 : LimitMin(1) = -15 : LimitMin(2) = 0
        LimitMax(0) = 25 : LimitMax(1) = 15 : LimitMax(2) = 0
        ThisDrawing1.Application.ZoomWindow(LimitMin, LimitMax)
        ThisDrawing1.Application.Update()
        ThisDrawing1.Regen(AcRegenType.acActiveViewport)

   End Sub

End Module
