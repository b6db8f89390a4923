Imports Autodesk.AutoCAD.ApplicationServices

Namespace ProSteelTools
Public Class Utils

    ''' <summary>
    ''' Gibt den Text in der Befehlszeile aus.
    ''' </summary>
    Public Shared Sub oPsMsg(ByVal Text As String)
        Core.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(Text)
    End Sub

End Class
End Namespace
