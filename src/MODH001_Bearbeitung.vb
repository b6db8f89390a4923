' A Windows Forms dialog that lets the user tick kinds of model modifications and then either
' deletes them from selected ProStructures objects or gathers the objects that carry them for a
' display call. Both action buttons follow the same path. They save the dialog state and window
' position to temp files, hide the form, select objects in the drawing (falling back to select-all
' when the global setting allows it), loop over the selection with one shared edit object, and
' close. MODO008 acts as a master box for MODO001 to MODO007. UpdateFacet only switches enabled
' states and label texts of the facet and edge controls.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports System.Math
Imports System.IO

Imports System.Runtime.InteropServices.Marshal

Imports Bentley.ProStructures
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Geometry
Imports Bentley.ProStructures.Modification
Imports Bentley.ProStructures.Modification.Add
Imports Bentley.ProStructures.Modification.Edit
Imports Bentley.ProStructures.PolyhedronPrimitives
Imports Bentley.ProStructures.Numerical
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.DataContainers
Imports Bentley.ProStructures.Assignment
Imports Bentley.ProStructures.Modification.Delete

Namespace ProSteelTools
Partial Public Class MODH001
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a new PsApplication on every call and returns its global temp folder. WriteTemp calls
    ''' it twice, once for each file it writes.
    ''' </summary>
    Public Function PSTempPath() As String
        Dim PS As New PsApplication
        PSTempPath = PS.GlobalSettings.TempPath
    End Function

    ''' <summary>
    ''' Runs two independent blocks, one driven by the four facet radio buttons and one by the
    ''' MODC002 index, and returns an empty string. For example, with Fikonvex and MODR009 checked,
    ''' MODR008 and MODR009 end up enabled, FilterKa2nte disabled, FilterKa1nte enabled, and MODR009
    ''' takes the text of MODL022.
    ''' </summary>
    Public Function UpdateFacet()

        ' MODR007 forces MODR008 checked and disables MODR009 and both filters, so none of the
        ' later radio-button branches run for it.
        If MODR007.Checked = True Then
            MODR008.Checked = True
            MODR009.Enabled = False
            FilterKa1nte.Enabled = False
            FilterKa2nte.Enabled = False
        ElseIf FiFase.Checked = True Then
            MODR009.Enabled = True
            FilterKa1nte.Enabled = True
            FilterKa2nte.Enabled = True
            ' Both filters were enabled just above, so this nested check only matters when MODR008
            ' is checked; if neither is checked, they stay enabled.
            If MODR009.Checked = True Then
                FilterKa1nte.Enabled = True
                FilterKa2nte.Enabled = True
            ElseIf MODR008.Checked = True Then
                FilterKa1nte.Enabled = False
                FilterKa2nte.Enabled = False
            End If
            MODR009.Text = MODL023.Text
        ElseIf Fikonvex.Checked = True Then
            MODR008.Enabled = True
            MODR009.Enabled = True
            FilterKa2nte.Enabled = False
            MODR009.Text = MODL022.Text
            If MODR009.Checked = True Then
                FilterKa1nte.Enabled = True
            ElseIf MODR008.Checked = True Then
                FilterKa1nte.Enabled = False
            End If
        ElseIf Fikonkav.Checked = True Then
            MODR008.Enabled = True
            MODR009.Enabled = True
            FilterKa2nte.Enabled = False
            MODR009.Text = MODL022.Text
            If MODR009.Checked = True Then
                FilterKa1nte.Enabled = True
            ElseIf MODR008.Checked = True Then
                FilterKa1nte.Enabled = False
            End If
        End If

        ' Index 0 allows both edge fields when MODR012 is checked, while indices 1 and 2 allow
        ' only ErKan1te. Any other index, such as -1 with nothing selected, leaves these controls
        ' as they are.
        If MODC002.SelectedIndex = 0 Then
            MODR012.Enabled = True
            If MODR012.Checked = True Then
                ErKan1te.Enabled = True
                ErKan2te.Enabled = True
            Else
                ErKan1te.Enabled = False
                ErKan2te.Enabled = False
            End If
            MODL020.Text = MODL024.Text
        ElseIf MODC002.SelectedIndex = 1 Then
            MODR012.Enabled = True
            If MODR012.Checked = True Then
                ErKan1te.Enabled = True
                ErKan2te.Enabled = False
            Else
                ErKan1te.Enabled = False
                ErKan2te.Enabled = False
            End If
            MODL020.Text = MODL022.Text
        ElseIf MODC002.SelectedIndex = 2 Then
            MODR012.Enabled = True
            If MODR012.Checked = True Then
                ErKan1te.Enabled = True
                ErKan2te.Enabled = False
            Else
                ErKan1te.Enabled = False
                ErKan2te.Enabled = False
            End If
            MODL020.Text = MODL022.Text
        End If
        UpdateFacet = ""
    End Function


    ''' <summary>
    ''' Saves the dialog state as text lines of the form name, key and "=value", for example
    ''' "MODO001ena=True" followed by "MODO001che=True". The keys are ena for Enabled, che for
    ''' Checked, ind for SelectedIndex and txt for Text.
    ''' </summary>
    Public Function WriteTemp()
        Dim ControlTemp As String = ""
        Dim ControlTempPath As String = PSTempPath() + "\PST_Modifications.tmp"
        Dim ControlArray As New ArrayList
        Dim ctl As Control
        ' Controls returns only direct children, so each listed container is walked separately. A
        ' control nested inside a container that is not listed here is not saved. A control has
        ' one parent, so no control is added twice.
        For Each ctl In Me.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In TabControl1.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In MODT001.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In MODT002.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In MODG001.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In MODG002.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In MODG003.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In MODG004.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In MODG005.Controls
            ControlArray.Add(ctl)

        Next

        For Each ctl In MODG006.Controls
            ControlArray.Add(ctl)

        Next

        ' The type test uses exact type identity, so a subclass of CheckBox or ComboBox gets only
        ' its ena line. Booleans concatenated with & become "True" or "False", and a combo box at
        ' index 1 yields "MODC002ind=1".
        For Each ctl In ControlArray
            ControlTemp = ControlTemp + ctl.Name + "ena=" & ctl.Enabled & vbNewLine
            If ctl.GetType() Is GetType(CheckBox) Then
                Dim chk As CheckBox = ctl
                ControlTemp = ControlTemp + chk.Name + "che=" & chk.Checked & vbNewLine
            ElseIf ctl.GetType() Is GetType(RadioButton) Then
                Dim rb As RadioButton = ctl
                ControlTemp = ControlTemp + rb.Name + "che=" & rb.Checked & vbNewLine
            ElseIf ctl.GetType() Is GetType(ComboBox) Then
                Dim cbo As ComboBox = ctl
                ControlTemp = ControlTemp + cbo.Name + "ind=" & cbo.SelectedIndex & vbNewLine
            ElseIf ctl.GetType() Is GetType(TextBox) Then
                ControlTemp = ControlTemp + ctl.Name + "txt=" + ctl.Text + vbNewLine
            ElseIf ctl.GetType() Is GetType(TabControl) Then
                Dim tc As TabControl = CType(ctl, TabControl)
                ControlTemp = ControlTemp + tc.Name + "ind=" & tc.SelectedIndex & vbNewLine
            End If
        Next
        ' WriteAllText overwrites any earlier file, so only the latest state is kept.
        File.WriteAllText(ControlTempPath, ControlTemp)

        'Position Fenster sichern
        Dim WndText As String = ""
        Dim WndPath As String = PSTempPath() + "\PST_Modifications_WndCfg.tmp"
        ' Left and Top go on two separate lines, in that order.
        WndText = Me.Left & vbNewLine & Me.Top

        File.WriteAllText(WndPath, WndText)
        WriteTemp = ""
    End Function

    ''' <summary>
    ''' Checking the master box ticks all seven boxes. Their own handlers react only to unchecking,
    ''' so this cannot loop back.
    ''' </summary>
    Private Sub AllAlle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODO008.CheckedChanged
        If MODO008.Checked = True Then
            MODO001.Checked = True
            MODO002.Checked = True
            MODO003.Checked = True
            MODO004.Checked = True
            MODO005.Checked = True
            MODO006.Checked = True
            MODO007.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Delete handler. The form is hidden before selection so the user can pick in the drawing.
    ''' </summary>
    Private Sub AllEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODB002.Click
        WriteTemp()
        Me.Hide()
        Dim Editor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        ' Selektieren in PS 
        Dim ObjectID As Long
        Dim psSelect As New Bentley.ProStructures.Drawing.PsSelection
        Dim ObjektAnzahl As Long
        Dim I As Integer
        Dim ObjectProperty As New Bentley.ProStructures.Property.PsObjectProperties
        Dim objModi As New Bentley.ProStructures.Modification.Edit.PsEditModification

        ' Limits picking to handrails, solid models and solid primitives.
        psSelect.SetSelectionFilter(SelectionFilter.Handrails _
        Or SelectionFilter.SolidModels _
        Or SelectionFilter.SolidPrimitives)

        ' Prompts with the text of MODL003 and returns the number of objects picked.
        ObjektAnzahl = psSelect.SelectObjects(MODL003.Text)
        Dim PS As New PsApplication
        ' An empty pick selects everything only if EnableReturnForAll is set. Otherwise it prints
        ' MODL004 and leaves the handler before Close is reached.
        If (ObjektAnzahl = 0) Then
            If PS.GlobalSettings.EnableReturnForAll Then
                ObjektAnzahl = psSelect.SelectAllObjects()
            Else
                Editor.WriteMessage(vbNewLine + MODL004.Text + vbNewLine)
                Exit Sub
            End If
        End If

        If (ObjektAnzahl > 0) Then
            ' Iterates over psSelect.ObjectCount rather than ObjektAnzahl, reading each id by
            ' index.
            For I = 0 To psSelect.ObjectCount - 1
                ObjectID = psSelect.SelectedObject(I)
                ObjectProperty.readFrom(ObjectID)
                ' The edit object is re-pointed at each id, so every following Delete call acts on
                ' the current object only. The checked kinds are applied one after another to that
                ' object.
                objModi.SetObjectId(ObjectID)

                If MODO001.Checked = True Then
                    objModi.DeleteAllHoleFields()
                End If

                If MODO002.Checked = True Then
                    objModi.DeleteAllCutPlanes()
                End If

                If MODO003.Checked = True Then
                    objModi.DeleteAllPolycuts()
                End If

                If MODO004.Checked = True Then
                    objModi.DeleteAllOutlets()
                End If

                If MODO005.Checked = True Then
                    objModi.DeleteAllSubbodies()
                End If

                If MODO006.Checked = True Then
                    objModi.DeleteAllFacets()
                End If

                'Geht nur ohne Nummer
                If MODO007.Checked = True Then
                    objModi.DeletePlateBreakEdge()
                End If

            Next
        End If
        ' Runs after all selected objects were processed, or right away when the selection stayed
        ' empty and select-all was allowed.
        Me.Close()
    End Sub

    Private Sub Bearbeitung_Dialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the dialog above the CAD window while it is shown.
        Me.TopMost = True

    End Sub


    Private Sub AllAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODB003.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Search handler. It uses the same selection steps as the delete handler but only reads
    ''' counts, without changing objects.
    ''' </summary>
    Private Sub AllSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODB001.Click
        WriteTemp()
        Me.Hide()
        Dim Editor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        ' Selektieren in PS 
        Dim ObjectID As Long
        Dim psSelect As New Bentley.ProStructures.Drawing.PsSelection
        Dim ObjektAnzahl As Long
        Dim I As Integer
        Dim ObjectProperty As New Bentley.ProStructures.Property.PsObjectProperties
        Dim objModi As New Bentley.ProStructures.Modification.Edit.PsEditModification

        Dim DisplayClass As New Bentley.ProStructures.Assignment.PsDisplayClassManager
        Dim HideSelection As New Bentley.ProStructures.Drawing.PsSelection

        psSelect.SetSelectionFilter(SelectionFilter.Handrails _
        Or SelectionFilter.SolidModels _
        Or SelectionFilter.SolidPrimitives)

        ObjektAnzahl = psSelect.SelectObjects(MODL003.Text)
        Dim PS As New PsApplication
        If (ObjektAnzahl = 0) Then
            If PS.GlobalSettings.EnableReturnForAll Then
                ObjektAnzahl = psSelect.SelectAllObjects()
            Else
                Editor.WriteMessage(vbNewLine + MODL004.Text + vbNewLine)
                Exit Sub
            End If
        End If


        If (ObjektAnzahl > 0) Then
            For I = 0 To psSelect.ObjectCount - 1
                ObjectID = psSelect.SelectedObject(I)
                ObjectProperty.readFrom(ObjectID)
                objModi.SetObjectId(ObjectID)

                If MODO001.Checked = True Then
                    ' An object qualifies as soon as any ticked kind has a count above zero. An
                    ' object matching several kinds reaches AddObject once per match.
                    If objModi.HoleFieldCount > 0 Then
                        HideSelection.AddObject(ObjectID)
                    End If
                End If

                If MODO002.Checked = True Then
                    If objModi.CutPlaneCount > 0 Then
                        HideSelection.AddObject(ObjectID)
                    End If
                End If

                If MODO003.Checked = True Then
                    If objModi.PolyCutCount > 0 Then
                        HideSelection.AddObject(ObjectID)

                    End If
                End If

                If MODO004.Checked = True Then
                    If objModi.OutletCount > 0 Then
                        HideSelection.AddObject(ObjectID)

                    End If
                End If

                If MODO005.Checked = True Then
                    If objModi.SubBodyCount > 0 Then
                        HideSelection.AddObject(ObjectID)

                    End If
                End If

                If MODO006.Checked = True Then
                    If objModi.FacetCount > 0 Then
                        HideSelection.AddObject(ObjectID)

                    End If
                End If

                If MODO007.Checked = True Then
                    ' A plate break edge counts if either its Downside or its Topside flag is set.
                    If objModi.PlateBreakEdge.Downside Or objModi.PlateBreakEdge.Topside Then
                        HideSelection.AddObject(ObjectID)
                    End If
                End If

            Next

            ' Hands the collected objects to HideExcludeParts with False as the second argument.
            ' This runs whenever objects were selected, even if none matched and the collection is
            ' empty.
            DisplayClass.HideExcludeParts(HideSelection, False)


        End If
        Me.Close()
    End Sub


    ''' <summary>
    ''' Each of these seven handlers clears the master box when its own box is unchecked. The master
    ''' handler acts only on True, so clearing it leaves the other boxes ticked.
    ''' </summary>
    Private Sub AllBohrungen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODO001.CheckedChanged
        If MODO001.Checked = False Then
            MODO008.Checked = False
        End If
    End Sub

    Private Sub AllSchnitte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODO002.CheckedChanged
        If MODO002.Checked = False Then
            MODO008.Checked = False
        End If
    End Sub

    Private Sub AllPolyschnitte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODO003.CheckedChanged
        If MODO003.Checked = False Then
            MODO008.Checked = False
        End If
    End Sub

    Private Sub AllAuslassungen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODO004.CheckedChanged
        If MODO004.Checked = False Then
            MODO008.Checked = False
        End If
    End Sub

    Private Sub AllBoolean_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODO005.CheckedChanged
        If MODO005.Checked = False Then
            MODO008.Checked = False
        End If
    End Sub

    Private Sub AllFasen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODO006.CheckedChanged
        If MODO006.Checked = False Then
            MODO008.Checked = False
        End If
    End Sub

    Private Sub AllKanten_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MODO007.CheckedChanged
        If MODO007.Checked = False Then
            MODO008.Checked = False
        End If
    End Sub

End Class
End Namespace
