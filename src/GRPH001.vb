Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Modeling
Imports Bentley.ProStructures.Property

Namespace ProSteelTools
''' <summary>
''' Renumbers the position numbers of groups in the model. The renumber button checks the start and
''' step, hides the form, and selects objects. If nothing is picked, it takes the whole model when
''' "return for all" is enabled, or cancels otherwise. It collects each group whose selected object
''' is the main part and has a position number. It sorts those groups by the number after "}". It
''' then writes new numbers in that order and keeps any prefix up to "}". The close button only
''' closes the form.
''' </summary>
Public Class GRPH001

    Private Sub GRPB002_Click(sender As Object, e As EventArgs) Handles GRPB002.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Gibt den gewählten Gruppen neue Positionsnummern: Start, Start+Schritt, ... in der
    ''' Reihenfolge ihrer bisherigen Nummern. Gruppen mit gleicher Nummer erhalten die gleiche neue.
    ''' </summary>
    Private Sub GRPB001_Click(sender As Object, e As EventArgs) Handles GRPB001.Click
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim res As JalmetraStarter.PSTResources = New JalmetraStarter().GetPSTResources()

        Dim Start, Schritt As Long
        ' Zero, negative or non-numeric input stops the command before any selection is made.
        If Not Long.TryParse(GRPT001.Text, Start) OrElse Not Long.TryParse(GRPT002.Text, Schritt) OrElse Start < 1 OrElse Schritt < 1 Then
            MsgBox("Start and step must be positive whole numbers")
            Exit Sub
        End If

        Me.Hide()
        Dim sel As New PsSelection
        sel.SetSelectionFilter(0)
        Dim cnt As Long = sel.SelectObjects(res.Selection)
        If cnt = 0 Then
            If New PsApplication().GlobalSettings.EnableReturnForAll Then
                cnt = sel.SelectAllObjects()
            Else
                ed.WriteMessage(vbCrLf & res.Cancel & vbCrLf)
                Me.Close()
                Exit Sub
            End If
        End If

        ' Gruppen, deren Hauptteil gewählt ist und die eine Positionsnummer haben
        Dim oGroup As New PsObjectGroup
        Dim oGroupProps As New PsGroupProperties
        Dim Gruppen As New List(Of JalmetraStarter.PsdGroupData)
        For i As Long = 0 To sel.ObjectCount - 1
            Dim h As Long = sel.SelectedObject(i)
            oGroup.GetGroupFrom(h)
            If oGroup.PartCount > 0 AndAlso oGroup.IsMainPart(h) Then
                oGroupProps.readFrom(h)
                If oGroupProps.Posnum <> "" Then
                    Dim g As New JalmetraStarter.PsdGroupData
                    g.mMainPartHandle = h.ToString
                    ' With no "}", InStr gives 0, so the whole text is read. For example, "{A}12"
                    ' sorts as 12.
                    g.mGroupPosnum = Val(Mid(oGroupProps.Posnum, InStr(oGroupProps.Posnum, "}") + 1))
                    Gruppen.Add(g)
                End If
            End If
        Next
        Dim mPsdGroups() As JalmetraStarter.PsdGroupData = Gruppen.ToArray()
        Array.Sort(mPsdGroups)

        ' Neu nummerieren; gleicher Nummerntext erhält die gleiche neue Nummer, ein Präfix bis "}"
        ' bleibt erhalten
        Dim Geaendert As Long = 0
        ' Starting one step below Start makes the first new number equal Start. With Start 10 and
        ' Step 5, the numbers are 10, 15, 20.
        Dim Nummer As Long = Start - Schritt
        Dim NeueNummern As New Dictionary(Of String, Long)
        ' An empty list gives UBound -1, so nothing is written and the count stays 0.
        For i As Integer = 0 To UBound(mPsdGroups)
            Dim h As Long = CLng(mPsdGroups(i).mMainPartHandle)
            oGroupProps.readFrom(h)
            Dim Alt As String = Mid(oGroupProps.Posnum, InStr(oGroupProps.Posnum, "}") + 1)
            ' The key is the old text, so "012" and "12" get different new numbers even though
            ' both sort as 12.
            If Not NeueNummern.ContainsKey(Alt) Then
                Nummer = Nummer + Schritt
                NeueNummern(Alt) = Nummer
            End If
            ' "{A}12" becomes "{A}10". Without "}", the prefix is empty.
            Dim Neu As String = Mid(oGroupProps.Posnum, 1, InStr(oGroupProps.Posnum, "}")) & NeueNummern(Alt)
            If Neu <> oGroupProps.Posnum Then
                oGroupProps.Posnum = Neu
                oGroupProps.writeTo(h)
                Geaendert = Geaendert + 1
            End If
        Next
        ed.WriteMessage(vbCrLf & Geaendert & " groups renumbered" & vbCrLf)
        Me.Close()
    End Sub

End Class
End Namespace
