Option Explicit

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Math


Module UpgradeSupport
    ''' <summary>
    ''' Shared AutoCAD application instance, created when this module is first used.
    ''' </summary>
    Friend AutoCADAcadApplication_definst As New AcadApplication
End Module
