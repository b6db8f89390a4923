' Caches the active AutoCAD editor when the extension loads, and supplies helpers that read
' ProSteel global settings from a newly created PsApplication to derive a language folder name,
' resource file, temp path and manual PDF path. PSTmanual chooses its PDF by calling PSTLanguage.
Option Strict Off
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime

Imports Bentley.ProStructures
Imports Bentley.ProStructures.CadSystem


Namespace ProSteelTools

Partial Public Class JalmetraStarter
    Implements IExtensionApplication
    Dim ed As Editor
    Dim acaddoc As Document

    Public Sub Initialize() Implements IExtensionApplication.Initialize
        ' Runs once at load, so an active document must exist at that moment.
        ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    End Sub

    Public Sub Terminate() Implements IExtensionApplication.Terminate

    End Sub

    Public Function PSTLanguage() As String
        Dim tl As String
        Dim pp As Bentley.ProStructures.CadSystem.PsApplication
        pp = New Bentley.ProStructures.CadSystem.PsApplication
        tl = pp.GlobalSettings.ResourcePath
        ' Drops the last 9 characters, then keeps the text after the last backslash, e.g.
        ' "C:\PS\Deutsch\Resource" gives "C:\PS\Deutsch", then "\Deutsch", then "Deutsch".
        tl = Left(tl, Len(tl) - 9)
        tl = Mid(tl, InStrRev(tl, "\"), 100)
        tl = Right(tl, Len(tl) - 1)
        Return (tl)
    End Function
    Public Function PSTResourceFile() As String
        Dim pp As Bentley.ProStructures.CadSystem.PsApplication
        pp = New Bentley.ProStructures.CadSystem.PsApplication
        Return (pp.GlobalSettings.ResourcePath & "\ProSteelTools.rss")
    End Function

    Public Function PSTTempPath() As String
        Dim pp As Bentley.ProStructures.CadSystem.PsApplication
        pp = New Bentley.ProStructures.CadSystem.PsApplication
        Return (pp.GlobalSettings.TempPath)
    End Function


    Public Function PSTmanual() As String
        Dim tl As String
        Dim pp As Bentley.ProStructures.CadSystem.PsApplication
        pp = New Bentley.ProStructures.CadSystem.PsApplication
        tl = pp.GlobalSettings.HelpFile
        ' Only "deutsch" and "Deutsch" select the German manual; every other language gets the
        ' English one.
        If PSTLanguage() = "deutsch" Or PSTLanguage() = "Deutsch" Then
            ' Cuts the file name off the help path, e.g. "C:\PS\Help\ps.chm" becomes "C:\PS\Help",
            ' then appends the PDF name.
            tl = Left(tl, Len(tl) - Len(Mid(tl, InStrRev(tl, "\"), 200))) & "\ProSteelTools_DE.pdf"
        Else
            tl = Left(tl, Len(tl) - Len(Mid(tl, InStrRev(tl, "\"), 200))) & "\ProSteelTools_EN.pdf"
        End If
        Return (tl)
    End Function

End Class

End Namespace
