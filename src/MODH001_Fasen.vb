' Lets the user find, delete or rewrite the edge treatments on parts picked in the active drawing.
' These treatments are chamfers, convex fillets and concave fillets, read as facets. The three
' action buttons share one path: call WriteTemp, hide the form, parse the numeric fields, pick
' parts under the Cnc selection filter (or take all objects when the global setting allows), then
' walk every facet of every picked part. The check boxes and radio buttons decide which facet
' types qualify and whether a facet matches at any size or only by its distances. Search hands the
' matching parts to the display class manager, delete removes facets, and replace rewrites facet
' type and distances in place.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Namespace ProSteelTools
Partial Public Class MODH001
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables BoErDMneuV when MODR006 becomes checked. Unchecking does nothing here; disabling is
    ''' left to MODR005's handler below, so the pair acts like linked radio buttons.
    ''' </summary>
    Private Sub BoErDMneu_CheckedChanged(sender As Object, e As EventArgs) Handles MODR006.CheckedChanged
        If MODR006.Checked = True Then BoErDMneuV.Enabled = True
    End Sub

    ''' <summary>
    ''' Counterpart of the handler above: checking MODR005 disables BoErDMneuV. Only the checked
    ''' transition acts, so an uncheck event from either button changes nothing.
    ''' </summary>
    Private Sub BoErDMbleibt_CheckedChanged(sender As Object, e As EventArgs) Handles MODR005.CheckedChanged
        If MODR005.Checked = True Then BoErDMneuV.Enabled = False
    End Sub

    ''' <summary>
    ''' Search action. Collects into hidesel every picked part that has at least one facet passing
    ''' the type and size options, then passes that set to HideExcludeParts. Facets are only read,
    ''' never written, so the facet loop can run forward.
    ''' </summary>
    Private Sub FasenSuchen_Click(sender As Object, e As EventArgs) Handles MODB008.Click
        ' WriteTemp runs first, before the form is hidden and before any field is read, so it sees
        ' the fields exactly as the user left them.
        WriteTemp()
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        ' Hiding the form frees the drawing for the pick below. The form is not shown again; it is
        ' closed at the end.
        Me.Hide()
        Dim lObjectId As Long
        Dim sel As New Bentley.ProStructures.Drawing.PsSelection
        Dim leSel As Long
        Dim PartIndex As Integer
        Dim objProps As New Bentley.ProStructures.Property.PsObjectProperties
        Dim objEdit As New Bentley.ProStructures.Modification.Edit.PsEditModification
        Dim displayClassManager As New Bentley.ProStructures.Assignment.PsDisplayClassManager
        ' Gathers the parts passed to HideExcludeParts. A part lands here only through the
        ' MODR007/MODR008 shortcut or a facet that passes one of the type tests.
        Dim hidesel As New Bentley.ProStructures.Drawing.PsSelection
        Dim Kate1Filter As Double
        Dim Kate2Filter As Double
        ' A filter distance falls back to 0 when its field is empty or not numeric, so an empty
        ' field means "distance exactly 0", not "any distance". Example: "" gives 0, "abc" gives
        ' 0, and "12" gives 12 through the implicit String to Double conversion that IsNumeric
        ' guards.
        If FilterKa1nte.Text = "" Then
            Kate1Filter = 0
        Else
            If IsNumeric(FilterKa1nte.Text) Then
                Kate1Filter = FilterKa1nte.Text
            Else
                Kate1Filter = 0
            End If
        End If
        ' Same rule for the second filter distance. It is only consulted for chamfers; the fillet
        ' tests compare Distance1 alone.
        If FilterKa2nte.Text = "" Then
            Kate2Filter = 0
        Else
            If IsNumeric(FilterKa2nte.Text) Then
                Kate2Filter = FilterKa2nte.Text
            Else
                Kate2Filter = 0
            End If
        End If
        ' The Cnc filter limits what SelectObjects can pick, and MODL003.Text is the prompt shown
        ' to the user.
        sel.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Cnc)
        leSel = sel.SelectObjects(MODL003.Text, 0)
        Dim app As New Bentley.ProStructures.CadSystem.PsApplication
        ' A result of 0 counts as nothing picked. EnableReturnForAll then decides between taking
        ' every object and aborting. The abort writes MODL004.Text to the command line and leaves
        ' through Exit Sub, which skips Me.Close, so the form stays hidden rather than closed.
        If leSel = 0 Then
            If app.GlobalSettings.EnableReturnForAll = True Then
                leSel = sel.SelectAllObjects()
            Else
                ed.WriteMessage("" & vbCrLf & MODL004.Text & "" & vbCrLf)
                Exit Sub
            End If
        End If
        ' A negative or zero value after the fallback skips all work and goes straight to closing.
        ' The loop below counts sel.ObjectCount, not leSel.
        If leSel > 0 Then
            For PartIndex = 0 To sel.ObjectCount - 1
                lObjectId = sel.SelectedObject(PartIndex)
                objProps.ReadFrom(lObjectId)
                ' objEdit is re-pointed at each part in turn, so FacetCount and the facet handles
                ' below always belong to the current part.
                objEdit.SetObjectId(lObjectId)
                ' Parts without any facet are skipped completely, including the MODR007 shortcut
                ' below.
                If objEdit.FacetCount > 0 Then
                    ' With both MODR007 and MODR008 checked, any part that has facets qualifies at
                    ' once, whatever their type. The per-facet type tests below still run
                    ' afterwards and can add the same part again for each facet they match.
                    If MODR007.Checked = True Then
                        If MODR008.Checked = True Then
                            hidesel.AddObject(lObjectId)
                        End If
                    End If
                    ' One facet record is used for the whole part; each iteration replaces its
                    ' content with the facet read by handle.
                    Dim Angeschlif As New Bentley.ProStructures.Modification.ObjectData.PsVertexChamfer
                    Dim iii As Integer
                    ' Facets are addressed by number from 0 to FacetCount-1. Each number is turned
                    ' into a handle, and the facet is read through that handle.
                    For iii = 0 To objEdit.FacetCount - 1
                        Dim fcethdle As Long
                        fcethdle = (objEdit.GetFacetHandleFromNumber(iii))
                        Angeschlif = objEdit.Facet(fcethdle)
                        ' Chamfer test. With MODR008 checked, any chamfer qualifies. Otherwise,
                        ' with MODR009 checked, both distances must equal the filter values
                        ' exactly: filters 10 and 5 match a 10/5 chamfer but not 5/10 or 10/5.01.
                        ' With neither checked, chamfers never qualify.
                        If FiFase.Checked = True Then
                            If Angeschlif.Type = Bentley.ProStructures.FacetType.FctChamfer Then
                                If MODR008.Checked = True Then
                                    hidesel.AddObject(lObjectId)
                                Else
                                    If MODR009.Checked = True Then
                                        If Kate1Filter = Angeschlif.Distance1 And Kate2Filter = Angeschlif.Distance2 Then
                                            hidesel.AddObject(lObjectId)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Convex fillet test with the same MODR008/MODR009 logic, but only
                        ' Distance1 is compared, so Kate2Filter has no effect on fillets.
                        If Fikonvex.Checked = True Then
                            If Angeschlif.Type = Bentley.ProStructures.FacetType.FctConvexFillet Then
                                If MODR008.Checked = True Then
                                    hidesel.AddObject(lObjectId)
                                Else
                                    If MODR009.Checked = True Then
                                        If Kate1Filter = Angeschlif.Distance1 Then
                                            hidesel.AddObject(lObjectId)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Concave fillet test, built like the convex one: the type must match,
                        ' then either any size qualifies (MODR008) or Distance1 must equal
                        ' Kate1Filter (MODR009).
                        If Fikonkav.Checked = True Then
                            If Angeschlif.Type = Bentley.ProStructures.FacetType.FctConcaveFillet Then
                                If MODR008.Checked = True Then
                                    hidesel.AddObject(lObjectId)
                                Else
                                    If MODR009.Checked = True Then
                                        If Kate1Filter = Angeschlif.Distance1 Then
                                            hidesel.AddObject(lObjectId)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' Runs once after all parts are scanned, with whatever hidesel collected. It is also
            ' reached when no facet qualified and hidesel is still empty.
            displayClassManager.HideExcludeParts(hidesel, 0)
        End If

        ' Reached after processing, or when the pick gave no positive result. The abort branch
        ' above never gets here.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel closes the form without calling WriteTemp and without touching any part.
    ''' </summary>
    Private Sub FasenAbbrechen_Click(sender As Object, e As EventArgs) Handles MODB011.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler and the option handlers after it only forward to UpdateFacet; none of them
    ''' reads or writes part data itself.
    ''' </summary>
    Private Sub Fikonvex_CheckedChanged(sender As Object, e As EventArgs) Handles Fikonvex.CheckedChanged
        UpdateFacet()
    End Sub

    Private Sub Fikonkav_CheckedChanged(sender As Object, e As EventArgs) Handles Fikonkav.CheckedChanged
        UpdateFacet()
    End Sub

    Private Sub FiFase_CheckedChanged(sender As Object, e As EventArgs) Handles FiFase.CheckedChanged
        UpdateFacet()
    End Sub

    Private Sub Fialle_CheckedChanged(sender As Object, e As EventArgs) Handles MODR007.CheckedChanged
        UpdateFacet()
    End Sub

    Private Sub OptionKan1te_CheckedChanged(sender As Object, e As EventArgs) Handles MODR009.CheckedChanged
        UpdateFacet()
    End Sub

    Private Sub OptionKan2te_CheckedChanged(sender As Object, e As EventArgs)
        UpdateFacet()
    End Sub

    Private Sub OptionKanteKein_CheckedChanged(sender As Object, e As EventArgs) Handles MODR008.CheckedChanged
        UpdateFacet()
    End Sub

    ''' <summary>
    ''' MODC002's index picks the target type in the replace action, so a change of that choice is
    ''' forwarded to UpdateFacet as well.
    ''' </summary>
    Private Sub ErsetzenList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MODC002.SelectedIndexChanged
        UpdateFacet()
    End Sub

    ''' <summary>
    ''' MODR011 and MODR012 select, in the replace action, between keeping a facet's existing
    ''' distances and taking new ones from ErKan1te/ErKan2te.
    ''' </summary>
    Private Sub ErBelassen_CheckedChanged(sender As Object, e As EventArgs) Handles MODR011.CheckedChanged
        UpdateFacet()
    End Sub

    Private Sub ErChange_CheckedChanged(sender As Object, e As EventArgs) Handles MODR012.CheckedChanged
        UpdateFacet()
    End Sub

    ''' <summary>
    ''' Delete action. Uses the same input parsing and picking as the search, but removes qualifying
    ''' facets from the parts instead of collecting the parts.
    ''' </summary>
    Private Sub FasenEntfernen_Click(sender As Object, e As EventArgs) Handles MODB009.Click
        WriteTemp()
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Me.Hide()
        Dim lObjectId As Long
        Dim sel As New Bentley.ProStructures.Drawing.PsSelection
        Dim leSel As Long
        Dim PartIndex As Integer
        Dim objProps As New Bentley.ProStructures.Property.PsObjectProperties
        Dim objEdit As New Bentley.ProStructures.Modification.Edit.PsEditModification
        Dim Kate1Filter As Double
        Dim Kate2Filter As Double
        ' Same parsing as in the search: empty or non-numeric text becomes 0, which then matches
        ' only facets whose compared distance is exactly 0.
        If FilterKa1nte.Text = "" Then
            Kate1Filter = 0
        Else
            If IsNumeric(FilterKa1nte.Text) Then
                Kate1Filter = FilterKa1nte.Text
            Else
                Kate1Filter = 0
            End If
        End If
        If FilterKa2nte.Text = "" Then
            Kate2Filter = 0
        Else
            If IsNumeric(FilterKa2nte.Text) Then
                Kate2Filter = FilterKa2nte.Text
            Else
                Kate2Filter = 0
            End If
        End If
        ' Picking and the EnableReturnForAll fallback match the search, including the abort path
        ' that exits with the form hidden.
        sel.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Cnc)
        leSel = sel.SelectObjects(MODL003.Text, 0)
        Dim app As New Bentley.ProStructures.CadSystem.PsApplication
        If leSel = 0 Then
            If app.GlobalSettings.EnableReturnForAll = True Then
                leSel = sel.SelectAllObjects()
            Else
                ed.WriteMessage("" & vbCrLf & MODL004.Text & "" & vbCrLf)
                Exit Sub
            End If
        End If
        If leSel > 0 Then
            For PartIndex = 0 To sel.ObjectCount - 1
                lObjectId = sel.SelectedObject(PartIndex)
                objProps.ReadFrom(lObjectId)
                ' Re-pointing objEdit per part means DeleteFacet below always acts on the part
                ' currently being scanned.
                objEdit.SetObjectId(lObjectId)
                If objEdit.FacetCount > 0 Then
                    Dim Angeschlif As New Bentley.ProStructures.Modification.ObjectData.PsVertexChamfer
                    Dim iii As Integer
                    ' Facets are walked from the highest number down to 0. Suppose deleting a
                    ' facet renumbers the ones above it. Every facet still to visit lies below, so
                    ' it keeps its number, none is skipped, and no number runs past the shrinking
                    ' count.
                    For iii = objEdit.FacetCount - 1 To 0 Step -1
                        Dim fcethdle As Long
                        fcethdle = (objEdit.GetFacetHandleFromNumber(iii))
                        Angeschlif = objEdit.Facet(fcethdle)
                        ' Unlike the search, the type tests sit in the Else branch. With MODR007
                        ' checked, only MODR008 matters: if it is checked, every facet of every
                        ' type is deleted; if not, nothing is deleted.
                        If MODR007.Checked = True Then 'Kante oder Fase oder Radius oder Winkel bearbeiten
                            If MODR008.Checked = True Then 'Kantendefinition löschen (Kante wird nicht mehr bearbeitet)
                                objEdit.DeleteFacet(fcethdle)
                            End If
                        Else
                            ' With MODR007 unchecked, each enabled type test may delete the facet.
                            ' A facet has a single Type, so at most one of the three tests matches
                            ' it, and a handle is never deleted twice.
                            If FiFase.Checked = True Then
                                If Angeschlif.Type = Bentley.ProStructures.FacetType.FctChamfer Then
                                    If MODR008.Checked = True Then
                                        objEdit.DeleteFacet(fcethdle)
                                    Else
                                        ' Size filter for chamfers: both distances must equal the
                                        ' filter values exactly. With filters "3" and an empty
                                        ' second field, only 3/0 chamfers are deleted.
                                        If MODR009.Checked = True Then
                                            If Kate1Filter = Angeschlif.Distance1 And Kate2Filter = Angeschlif.Distance2 Then
                                                objEdit.DeleteFacet(fcethdle)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If Fikonvex.Checked = True Then
                                If Angeschlif.Type = Bentley.ProStructures.FacetType.FctConvexFillet Then
                                    If MODR008.Checked = True Then
                                        objEdit.DeleteFacet(fcethdle)
                                    Else
                                        If MODR009.Checked = True Then
                                            ' Fillets are matched on Distance1 only, so whatever
                                            ' is in FilterKa2nte has no effect here.
                                            If Kate1Filter = Angeschlif.Distance1 Then
                                                objEdit.DeleteFacet(fcethdle)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Concave fillets follow the same rules as convex ones: any size with
                            ' MODR008, or Distance1 equal to Kate1Filter with MODR009.
                            If Fikonkav.Checked = True Then
                                If Angeschlif.Type = Bentley.ProStructures.FacetType.FctConcaveFillet Then
                                    If MODR008.Checked = True Then
                                        objEdit.DeleteFacet(fcethdle)
                                    Else
                                        If MODR009.Checked = True Then
                                            If Kate1Filter = Angeschlif.Distance1 Then
                                                objEdit.DeleteFacet(fcethdle)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        End If
        ' As in the search, Close is reached only when the abort path was not taken.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replace action. Picks parts like the other actions, then rewrites qualifying facets to the
    ''' type chosen in MODC002: 0 chamfer, 1 convex fillet, 2 concave fillet. MODR011 keeps the
    ''' facet's size and MODR012 takes new sizes from ErKan1te/ErKan2te. Any other index, including
    ''' -1 when nothing is chosen, leaves facets unchanged.
    ''' </summary>
    Private Sub FasenErsetzen_Click(sender As Object, e As EventArgs) Handles MODB010.Click
        WriteTemp()
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Me.Hide()
        Dim lObjectId As Long
        Dim sel As New Bentley.ProStructures.Drawing.PsSelection
        Dim leSel As Long
        Dim PartIndex As Integer
        Dim objProps As New Bentley.ProStructures.Property.PsObjectProperties
        Dim objEdit As New Bentley.ProStructures.Modification.Edit.PsEditModification
        Dim Kate1Filter As Double
        Dim Kate2Filter As Double
        If FilterKa1nte.Text = "" Then
            Kate1Filter = 0
        Else
            If IsNumeric(FilterKa1nte.Text) Then
                Kate1Filter = FilterKa1nte.Text
            Else
                Kate1Filter = 0
            End If
        End If
        If FilterKa2nte.Text = "" Then
            Kate2Filter = 0
        Else
            If IsNumeric(FilterKa2nte.Text) Then
                Kate2Filter = FilterKa2nte.Text
            Else
                Kate2Filter = 0
            End If
        End If
        ' The new distances follow the same parsing rule as the filters. An empty ErKan2te
        ' therefore gives a second distance of 0, not an unchanged one.
        Dim Kate1zus As Double
        Dim Kate2zus As Double
        If ErKan1te.Text = "" Then
            Kate1zus = 0
        Else
            If IsNumeric(ErKan1te.Text) Then
                Kate1zus = ErKan1te.Text
            Else
                Kate1zus = 0
            End If
        End If
        If ErKan2te.Text = "" Then
            Kate2zus = 0
        Else
            If IsNumeric(ErKan2te.Text) Then
                Kate2zus = ErKan2te.Text
            Else
                Kate2zus = 0
            End If
        End If

        ' Picking and the fallback to all objects are the same as in the search and delete
        ' actions.
        sel.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Cnc)
        leSel = sel.SelectObjects(MODL003.Text, 0)
        Dim app As New Bentley.ProStructures.CadSystem.PsApplication
        If leSel = 0 Then
            If app.GlobalSettings.EnableReturnForAll = True Then
                leSel = sel.SelectAllObjects()
            Else
                ed.WriteMessage("" & vbCrLf & MODL004.Text & "" & vbCrLf)
                Exit Sub
            End If
        End If
        If leSel > 0 Then
            For PartIndex = 0 To sel.ObjectCount - 1
                lObjectId = sel.SelectedObject(PartIndex)
                objProps.ReadFrom(lObjectId)
                objEdit.SetObjectId(lObjectId)
                If objEdit.FacetCount > 0 Then
                    Dim Angeschlif As New Bentley.ProStructures.Modification.ObjectData.PsVertexChamfer
                    Dim iii As Integer
                    ' Forward order is enough here because facets are only rewritten, never
                    ' removed, so FacetCount and the numbering stay fixed during the loop.
                    For iii = 0 To objEdit.FacetCount - 1
                        Dim fcethdle As Long
                        fcethdle = (objEdit.GetFacetHandleFromNumber(iii))
                        Angeschlif = objEdit.Facet(fcethdle)
                        ' As in delete, MODR007 with MODR008 applies the replacement to every
                        ' facet, whatever its current type. MODR007 without MODR008 changes
                        ' nothing.
                        If MODR007.Checked = True Then 'Kante oder Fase oder Radius oder Winkel bearbeiten
                            If MODR008.Checked = True Then
                                ' Index 0 with MODR011: Distance2 is set to Distance1 before the
                                ' type change, giving a symmetric chamfer. A 10/5 chamfer becomes
                                ' 10/10, and a fillet with Distance1 6 becomes a 6/6 chamfer.
                                If MODC002.SelectedIndex = 0 Then 'Kante durch Fase ersetzen
                                    If MODR011.Checked = True Then 'Kante bleibt bestehen da Fase bereits vorhanden
                                        Angeschlif.SetDistance2(Angeschlif.Distance1)
                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                        objEdit.Facet(fcethdle) = Angeschlif
                                    End If
                                    ' Index 0 with MODR012: the type and both distances are set,
                                    ' e.g. "8" and "" give an 8/0 chamfer. If MODR011 and MODR012
                                    ' were both checked, this block runs after the keep block, so
                                    ' its values are the ones written last.
                                    If MODR012.Checked = True Then 'Kante wird durch Fase ersetzt 
                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                        Angeschlif.SetDistance1(Kate1zus)
                                        Angeschlif.SetDistance2(Kate2zus)
                                        objEdit.Facet(fcethdle) = Angeschlif
                                    End If
                                Else
                                    ' Index 1 with MODR011: only the type changes, so Distance1
                                    ' and Distance2 stay as read. A 10/5 chamfer becomes a convex
                                    ' fillet that still carries 10 and 5.
                                    If MODC002.SelectedIndex = 1 Then 'Kante durch Konvexradius ersetzen
                                        If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                            Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                            objEdit.Facet(fcethdle) = Angeschlif
                                        End If
                                        ' Index 1 with MODR012: only Distance1 is set, from
                                        ' Kate1zus. Distance2 keeps the facet's previous value,
                                        ' and ErKan2te is ignored.
                                        If MODR012.Checked = True Then
                                            Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                            Angeschlif.SetDistance1(Kate1zus)
                                            objEdit.Facet(fcethdle) = Angeschlif
                                        End If
                                    Else
                                        ' Index 2 mirrors index 1 with the concave type: MODR011
                                        ' changes only the type, and MODR012 also sets Distance1
                                        ' alone.
                                        If MODC002.SelectedIndex = 2 Then 'Kante durch Konkavradius ersetzen
                                            If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                objEdit.Facet(fcethdle) = Angeschlif
                                            End If
                                            If MODR012.Checked = True Then
                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                Angeschlif.SetDistance1(Kate1zus)
                                                objEdit.Facet(fcethdle) = Angeschlif
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' With MODR007 unchecked, the facet's current type decides which
                            ' branch may act, and each branch repeats the same three-way
                            ' replacement. The tests read Angeschlif after any rewrite above. A
                            ' chamfer just turned into a fillet can therefore match a fillet
                            ' branch below, which writes the same target type and sizes again.
                            If FiFase.Checked = True Then
                                If Angeschlif.Type = Bentley.ProStructures.FacetType.FctChamfer Then
                                    If MODR008.Checked = True Then
                                        ' Inside the chamfer branch, MODR008 applies the chosen
                                        ' replacement to every chamfer without looking at its
                                        ' size.
                                        If MODC002.SelectedIndex = 0 Then 'Kante durch Fase ersetzen
                                            If MODR011.Checked = True Then 'Kante bleibt bestehen da Fase bereits vorhanden
                                                Angeschlif.SetDistance2(Angeschlif.Distance1)
                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                objEdit.Facet(fcethdle) = Angeschlif
                                            End If
                                            If MODR012.Checked = True Then 'Kante wird durch Fase ersetzt 
                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                Angeschlif.SetDistance1(Kate1zus)
                                                Angeschlif.SetDistance2(Kate2zus)
                                                objEdit.Facet(fcethdle) = Angeschlif
                                            End If
                                        Else
                                            If MODC002.SelectedIndex = 1 Then 'Kante durch Konvexradius ersetzen
                                                If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                    Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                    objEdit.Facet(fcethdle) = Angeschlif
                                                End If
                                                If MODR012.Checked = True Then
                                                    Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                    Angeschlif.SetDistance1(Kate1zus)
                                                    objEdit.Facet(fcethdle) = Angeschlif
                                                End If
                                            Else
                                                If MODC002.SelectedIndex = 2 Then 'Kante durch Konkavradius ersetzen
                                                    If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                    If MODR012.Checked = True Then
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                        Angeschlif.SetDistance1(Kate1zus)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' MODR009 size filter for chamfers: both distances must
                                        ' equal the filter values exactly before anything is
                                        ' rewritten. Filters 10 and 5 let only a 10/5 chamfer
                                        ' through.
                                        If MODR009.Checked = True Then
                                            If Kate1Filter = Angeschlif.Distance1 And Kate2Filter = Angeschlif.Distance2 Then
                                                If MODC002.SelectedIndex = 0 Then 'Kante durch Fase ersetzen
                                                    If MODR011.Checked = True Then 'Kante bleibt bestehen da Fase bereits vorhanden
                                                        Angeschlif.SetDistance2(Angeschlif.Distance1)
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                    If MODR012.Checked = True Then 'Kante wird durch Fase ersetzt 
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                        Angeschlif.SetDistance1(Kate1zus)
                                                        Angeschlif.SetDistance2(Kate2zus)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                Else
                                                    If MODC002.SelectedIndex = 1 Then 'Kante durch Konvexradius ersetzen
                                                        If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                            Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                            objEdit.Facet(fcethdle) = Angeschlif
                                                        End If
                                                        If MODR012.Checked = True Then
                                                            Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                            Angeschlif.SetDistance1(Kate1zus)
                                                            objEdit.Facet(fcethdle) = Angeschlif
                                                        End If
                                                    Else
                                                        If MODC002.SelectedIndex = 2 Then 'Kante durch Konkavradius ersetzen
                                                            If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                                objEdit.Facet(fcethdle) = Angeschlif
                                                            End If
                                                            If MODR012.Checked = True Then
                                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                                Angeschlif.SetDistance1(Kate1zus)
                                                                objEdit.Facet(fcethdle) = Angeschlif
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Convex fillet branch, with the same replacement choices. Turning a
                            ' fillet into a chamfer with MODR011 copies Distance1 into Distance2,
                            ' so a fillet of 6 becomes a 6/6 chamfer.
                            If Fikonvex.Checked = True Then
                                If Angeschlif.Type = Bentley.ProStructures.FacetType.FctConvexFillet Then
                                    If MODR008.Checked = True Then
                                        If MODC002.SelectedIndex = 0 Then 'Kante durch Fase ersetzen
                                            If MODR011.Checked = True Then 'Kante bleibt bestehen da Fase bereits vorhanden
                                                Angeschlif.SetDistance2(Angeschlif.Distance1)
                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                objEdit.Facet(fcethdle) = Angeschlif
                                            End If
                                            If MODR012.Checked = True Then 'Kante wird durch Fase ersetzt 
                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                Angeschlif.SetDistance1(Kate1zus)
                                                Angeschlif.SetDistance2(Kate2zus)
                                                objEdit.Facet(fcethdle) = Angeschlif
                                            End If
                                        Else
                                            If MODC002.SelectedIndex = 1 Then 'Kante durch Konvexradius ersetzen
                                                If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                    Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                    objEdit.Facet(fcethdle) = Angeschlif
                                                End If
                                                If MODR012.Checked = True Then
                                                    Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                    Angeschlif.SetDistance1(Kate1zus)
                                                    objEdit.Facet(fcethdle) = Angeschlif
                                                End If
                                            Else
                                                If MODC002.SelectedIndex = 2 Then 'Kante durch Konkavradius ersetzen
                                                    If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                    If MODR012.Checked = True Then
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                        Angeschlif.SetDistance1(Kate1zus)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Only Distance1 is compared for fillets; a fillet of 6
                                        ' passes when FilterKa1nte holds 6, whatever FilterKa2nte
                                        ' says.
                                        If MODR009.Checked = True Then
                                            If Kate1Filter = Angeschlif.Distance1 Then
                                                If MODC002.SelectedIndex = 0 Then 'Kante durch Fase ersetzen
                                                    If MODR011.Checked = True Then 'Kante bleibt bestehen da Fase bereits vorhanden
                                                        Angeschlif.SetDistance2(Angeschlif.Distance1)
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                    If MODR012.Checked = True Then 'Kante wird durch Fase ersetzt 
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                        Angeschlif.SetDistance1(Kate1zus)
                                                        Angeschlif.SetDistance2(Kate2zus)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                Else
                                                    If MODC002.SelectedIndex = 1 Then 'Kante durch Konvexradius ersetzen
                                                        If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                            Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                            objEdit.Facet(fcethdle) = Angeschlif
                                                        End If
                                                        If MODR012.Checked = True Then
                                                            Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                            Angeschlif.SetDistance1(Kate1zus)
                                                            objEdit.Facet(fcethdle) = Angeschlif
                                                        End If
                                                    Else
                                                        If MODC002.SelectedIndex = 2 Then 'Kante durch Konkavradius ersetzen
                                                            If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                                objEdit.Facet(fcethdle) = Angeschlif
                                                            End If
                                                            If MODR012.Checked = True Then
                                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                                Angeschlif.SetDistance1(Kate1zus)
                                                                objEdit.Facet(fcethdle) = Angeschlif
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Concave fillet branch, built exactly like the convex one. It runs
                            ' last, so it also sees facets that an earlier branch has just turned
                            ' into concave fillets.
                            If Fikonkav.Checked = True Then
                                If Angeschlif.Type = Bentley.ProStructures.FacetType.FctConcaveFillet Then
                                    If MODR008.Checked = True Then
                                        If MODC002.SelectedIndex = 0 Then 'Kante durch Fase ersetzen
                                            If MODR011.Checked = True Then 'Kante bleibt bestehen da Fase bereits vorhanden
                                                Angeschlif.SetDistance2(Angeschlif.Distance1)
                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                objEdit.Facet(fcethdle) = Angeschlif
                                            End If
                                            If MODR012.Checked = True Then 'Kante wird durch Fase ersetzt 
                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                Angeschlif.SetDistance1(Kate1zus)
                                                Angeschlif.SetDistance2(Kate2zus)
                                                objEdit.Facet(fcethdle) = Angeschlif
                                            End If
                                        Else
                                            If MODC002.SelectedIndex = 1 Then 'Kante durch Konvexradius ersetzen
                                                If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                    Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                    objEdit.Facet(fcethdle) = Angeschlif
                                                End If
                                                If MODR012.Checked = True Then
                                                    Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                    Angeschlif.SetDistance1(Kate1zus)
                                                    objEdit.Facet(fcethdle) = Angeschlif
                                                End If
                                            Else
                                                If MODC002.SelectedIndex = 2 Then 'Kante durch Konkavradius ersetzen
                                                    If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                    If MODR012.Checked = True Then
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                        Angeschlif.SetDistance1(Kate1zus)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' As for convex fillets, only Distance1 is compared with
                                        ' Kate1Filter before the selected replacement is applied.
                                        If MODR009.Checked = True Then
                                            If Kate1Filter = Angeschlif.Distance1 Then
                                                If MODC002.SelectedIndex = 0 Then 'Kante durch Fase ersetzen
                                                    If MODR011.Checked = True Then 'Kante bleibt bestehen da Fase bereits vorhanden
                                                        Angeschlif.SetDistance2(Angeschlif.Distance1)
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                    If MODR012.Checked = True Then 'Kante wird durch Fase ersetzt 
                                                        Angeschlif.SetType(Bentley.ProStructures.FacetType.FctChamfer)
                                                        Angeschlif.SetDistance1(Kate1zus)
                                                        Angeschlif.SetDistance2(Kate2zus)
                                                        objEdit.Facet(fcethdle) = Angeschlif
                                                    End If
                                                Else
                                                    If MODC002.SelectedIndex = 1 Then 'Kante durch Konvexradius ersetzen
                                                        If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                            Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                            objEdit.Facet(fcethdle) = Angeschlif
                                                        End If
                                                        If MODR012.Checked = True Then
                                                            Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConvexFillet)
                                                            Angeschlif.SetDistance1(Kate1zus)
                                                            objEdit.Facet(fcethdle) = Angeschlif
                                                        End If
                                                    Else
                                                        If MODC002.SelectedIndex = 2 Then 'Kante durch Konkavradius ersetzen
                                                            If MODR011.Checked = True Then 'Kante bleibt bestehen da Radius bereits vorhanden
                                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                                objEdit.Facet(fcethdle) = Angeschlif
                                                            End If
                                                            If MODR012.Checked = True Then
                                                                Angeschlif.SetType(Bentley.ProStructures.FacetType.FctConcaveFillet)
                                                                Angeschlif.SetDistance1(Kate1zus)
                                                                objEdit.Facet(fcethdle) = Angeschlif
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        End If

        ' Closing ends the action. As in the other two actions, the abort path on an empty pick
        ' never reaches this line.
        Me.Close()
    End Sub
End Class
End Namespace
