Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Property

Namespace ProSteelTools
Public Class SARH001

    Private Sub SARH001_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts the list on its first entry so that SARC001.Text names a property before SARB001
        ' is clicked, because SARB001 uses that text as a member name.
        SARC001.SelectedIndex = 0
    End Sub

    Private Sub SARB002_Click(sender As Object, e As EventArgs) Handles SARB002.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ersetzt den Suchtext in der gewählten Eigenschaft (Name, Posnum, Sendnum, Note1, Note2,
    ''' Article) jedes gewählten Bauteils, das ihn enthält.
    ''' </summary>
    Private Sub SARB001_Click(sender As Object, e As EventArgs) Handles SARB001.Click
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim res As JalmetraStarter.PSTResources = New JalmetraStarter().GetPSTResources()

        ' Without this check, Contains would match every part and String.Replace would throw on an
        ' empty search string.
        If SART001.Text = "" Then
            MsgBox("Please enter the text to search for")
            Exit Sub
        End If

        ' The form is hidden so the user can pick parts in the drawing, and every later path
        ' closes it instead of showing it again.
        Me.Hide()
        Dim sel As New PsSelection
        sel.SetSelectionFilter(0)
        ' A count of 0 means nothing was picked, and the EnableReturnForAll setting then decides
        ' between taking all objects and cancelling.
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

        Dim oProp As New PsObjectProperties
        Dim Geaendert As Long = 0
        For i As Long = 0 To sel.ObjectCount - 1
            Dim h As Long = sel.SelectedObject(i)
            oProp.readFrom(h)
            ' CallByName reads the property by its name at run time, so each list entry must match
            ' a property of PsObjectProperties or the call fails.
            Dim Wert As String = CallByName(oProp, SARC001.Text, CallType.Get)
            If Wert.Contains(SART001.Text) Then
                ' Replace swaps every case-sensitive occurrence: "HEA-100-HEA" with "HEA" to "HEB"
                ' gives "HEB-100-HEB", and only parts that contained the text are written back and
                ' counted.
                CallByName(oProp, SARC001.Text, CallType.Let, Wert.Replace(SART001.Text, SART002.Text))
                oProp.writeTo(h)
                Geaendert = Geaendert + 1
            End If
        Next
        ed.WriteMessage(vbCrLf & Geaendert & " parts changed" & vbCrLf)
        Me.Close()
    End Sub

End Class
End Namespace
