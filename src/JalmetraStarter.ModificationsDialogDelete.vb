' Builds, localizes and shows the modifications dialog, and registers command pairs that strip
' modifications from selected ProStructures objects. The dialog routine flattens the form's
' controls into one list, sets captions and combo box items from the resource file, then restores
' enabled, checked, index and text states from a temp file before placing the form. That order
' matters because saved combo indexes refer to items the resource pass has just added. Each
' removal worker asks for a selection, can fall back to all objects, and retargets one
' PsEditModification per object before calling its delete method.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Bentley.MicroStation.Interop.MDEApplicationSupport
Imports Bentley.ProStructures
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Modification
Imports Bentley.ProStructures.Modification.Edit
Imports Bentley.ProStructures.Model
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.CadSystem
Imports System.IO
Imports System.Text
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Colors

Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

    ''' <summary>
    ''' Opens the dialog modelessly; the form stays open after this sub returns, and nothing here
    ''' waits for user input.
    ''' </summary>
    Sub Bearbeitung_Dialog()

        Dim docEd As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor

        Dim BForm As New MODH001

        ' Flat list so the later loops can match controls by name without walking containers; only
        ' the form, TabControl1 and the named tab pages and group boxes are scanned, so controls
        ' nested in any other container are not reached.
        Dim BCtrls As New ArrayList

        For Each C As Control In BForm.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.TabControl1.Controls
            BCtrls.Add(C)
        Next

        For Each C As Control In BForm.MODT001.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.MODT002.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.MODT003.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.MODG001.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.MODG002.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.MODG003.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.MODG004.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.MODG005.Controls
            BCtrls.Add(C)
        Next
        For Each C As Control In BForm.MODG006.Controls
            BCtrls.Add(C)
        Next

        ' Each resource line starting with "MOD" carries a seven-character control name, then text
        ' after the first "=". Example: "MODL001=Abc" gives name "MODL001", Mid from the "=" gives
        ' "=Abc" (capped at 300 characters), and Right with length minus one drops the "=",
        ' leaving "Abc".
        If File.Exists(PSTResourceFile()) Then
            Dim R As Long = 0
            Dim RZeile As String() = File.ReadAllLines(PSTResourceFile, Encoding.Default)
            Do Until R > RZeile.Length - 1
                If Left(RZeile(R), 3) = "MOD" Then
                    ' The form itself is not in BCtrls, so its title is matched separately; a line
                    ' can rename the form and a control in the same pass.
                    If BForm.Name = Left(RZeile(R), 7) Then
                        BForm.Text = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 300), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 300)) - 1)
                    End If
                    For Each D As Control In BCtrls
                        ' Type checks use exact GetType equality, so a subclass of one of these
                        ' control types gets no caption.
                        If D.GetType Is GetType(Label) Then
                            If D.Name = Left(RZeile(R), 7) Then
                                D.Text = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 300), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 300)) - 1)
                            End If
                        ElseIf D.GetType Is GetType(Button) Then
                            If D.Name = Left(RZeile(R), 7) Then
                                D.Text = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 300), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 300)) - 1)
                            End If
                        ElseIf D.GetType Is GetType(TabPage) Then
                            If D.Name = Left(RZeile(R), 7) Then
                                D.Text = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 300), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 300)) - 1)
                            End If
                        ElseIf D.GetType Is GetType(CheckBox) Then
                            If D.Name = Left(RZeile(R), 7) Then
                                D.Text = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 300), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 300)) - 1)
                            End If
                        ElseIf D.GetType Is GetType(RadioButton) Then
                            If D.Name = Left(RZeile(R), 7) Then
                                D.Text = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 300), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 300)) - 1)
                            End If
                        ElseIf D.GetType Is GetType(GroupBox) Then
                            If D.Name = Left(RZeile(R), 7) Then
                                D.Text = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 300), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 300)) - 1)
                            End If
                        ElseIf D.GetType Is GetType(ComboBox) Then
                            ' Each matching line appends one item rather than replacing text, so a
                            ' combo box's item order follows the order of its lines in the
                            ' resource file.
                            If D.Name = Left(RZeile(R), 7) Then
                                Dim combottext As ComboBox = D
                                combottext.Items.Add(Right(Mid(RZeile(R), InStr(RZeile(R), "="), 300), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 300)) - 1))
                            End If
                        End If
                    Next
                End If
                R += 1
            Loop
        End If

        ' State file lines are "key=value", where the key is a control name plus a suffix: "ena"
        ' enabled, "che" checked, "ind" selected index, "txt" text.
        Dim Mod_Path_Enabled As String = PSTTempPath() & "\PST_Modifications.tmp"
        If File.Exists(Mod_Path_Enabled) Then
            Dim R As Long = 0
            Dim RZeile As String() = File.ReadAllLines(Mod_Path_Enabled, Encoding.Default)
            Do Until R > RZeile.Length - 1
                For Each D As Control In BCtrls
                    ' The key is the line minus everything from the "=" on. Example:
                    ' "MODC001che=True" has "=" at 11; Mid from 11 (max 100) is "=True", length 5;
                    ' Left(15 - 5) = "MODC001che". A value part of 100 or more characters makes
                    ' the key too long, and it matches nothing.
                    If D.Name & "ena" = Left(RZeile(R), Len(RZeile(R)) - Len(Mid(RZeile(R), InStr(RZeile(R), "="), 100))) Then
                        ' The value is read from a 10-character window that includes the "=", so
                        ' at most nine characters are compared; only the exact text "True"
                        ' enables, and anything else disables.
                        If Right(Mid(RZeile(R), InStr(RZeile(R), "="), 10), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 10)) - 1) = "True" Then
                            D.Enabled = True
                        Else
                            D.Enabled = False
                        End If
                    End If
                    If D.GetType Is GetType(CheckBox) Then
                        If D.Name & "che" = Left(RZeile(R), Len(RZeile(R)) - Len(Mid(RZeile(R), InStr(RZeile(R), "="), 100))) Then
                            Dim chk As CheckBox = D
                            ' The string is converted to Boolean by VB's implicit conversion, so
                            ' "True" and "False" both work.
                            chk.Checked = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 10), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 10)) - 1)
                        End If
                    ElseIf D.GetType Is GetType(RadioButton) Then
                        If D.Name & "che" = Left(RZeile(R), Len(RZeile(R)) - Len(Mid(RZeile(R), InStr(RZeile(R), "="), 100))) Then
                            Dim chk As RadioButton = D
                            chk.Checked = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 10), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 10)) - 1)
                        End If
                    ElseIf D.GetType Is GetType(ComboBox) Then
                        If D.Name & "ind" = Left(RZeile(R), Len(RZeile(R)) - Len(Mid(RZeile(R), InStr(RZeile(R), "="), 100))) Then
                            Dim combo As ComboBox = D
                            ' The index must fall within the items added by the resource pass
                            ' above, which is why that pass runs first.
                            combo.SelectedIndex = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 10), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 10)) - 1)
                        End If
                    ElseIf D.GetType Is GetType(TextBox) Then
                        ' Text boxes use Mid without a length cap, so the whole rest of the line
                        ' after the first "=" becomes the text, further "=" characters included.
                        If D.Name & "txt" = Left(RZeile(R), Len(RZeile(R)) - Len(Mid(RZeile(R), InStr(RZeile(R), "=")))) Then
                            D.Text = Right(Mid(RZeile(R), InStr(RZeile(R), "=")), Len(Mid(RZeile(R), InStr(RZeile(R), "="))) - 1)
                        End If
                    ElseIf D.GetType Is GetType(TabControl) Then
                        ' A "ind" key for a TabControl restores the selected tab the same way as
                        ' for combo boxes.
                        If D.Name & "ind" = Left(RZeile(R), Len(RZeile(R)) - Len(Mid(RZeile(R), InStr(RZeile(R), "="), 100))) Then
                            Dim tabCtrl As TabControl = D
                            tabCtrl.SelectedIndex = Right(Mid(RZeile(R), InStr(RZeile(R), "="), 10), Len(Mid(RZeile(R), InStr(RZeile(R), "="), 10)) - 1)
                        End If
                    End If
                Next
                R += 1
            Loop
        Else
            ' With no saved state these bore-related inputs start disabled, and the depth and
            ' angle fields with their labels start hidden.
            BForm.MODR004.Enabled = False
            BForm.BoZuAchseV.Enabled = False
            BForm.BoZuDurchmV.Enabled = False
            BForm.BoZuBereichMin.Enabled = False
            BForm.BoZuBereichMax.Enabled = False
            BForm.BoZuAchseV.Enabled = False

            BForm.MODL002.Hide()
            BForm.BoErTiefeV.Hide()
            BForm.MODL001.Hide()
            BForm.BoErWinkelV.Hide()
        End If

        Dim WinCfgPath As String = PSTTempPath() & "\PST_Modifications_WndCfg.tmp"

        ' Default is centered on the primary screen's working area. Example: width 1920 and form
        ' width 600 give 960 - 300 = 660; the Double result is rounded when stored in the Long.
        Dim ThePosX As Long = Screen.PrimaryScreen.WorkingArea.Width / 2 - (BForm.Width / 2)
        Dim ThePosY As Long = Screen.PrimaryScreen.WorkingArea.Height / 2 - (BForm.Height / 2)

        If File.Exists(WinCfgPath) Then
            Dim WCP As String() = File.ReadAllLines(WinCfgPath, Encoding.Default)
            ' A window config file overrides centering; its first line is X and its second is Y,
            ' so both lines must be present and numeric.
            ThePosX = WCP(0)
            ThePosY = WCP(1)
        End If

        ' Position is assigned after Show, so a saved location takes effect on the visible form.
        BForm.Show()
        BForm.Top = ThePosY
        BForm.Left = ThePosX

        ' These labels are hidden on every open, after any restored state, so saved settings never
        ' make them visible at start.
        BForm.MODL003.Visible = False
        BForm.MODL004.Visible = False
        BForm.MODL005.Visible = False
        BForm.MODL006.Visible = False
        BForm.MODL007.Visible = False
        BForm.MODL008.Visible = False
        BForm.MODL022.Visible = False
        BForm.MODL023.Visible = False
        BForm.MODL024.Visible = False

        BForm.BringToFront()

    End Sub

    ''' <summary>
    ''' Holes delete
    ''' Bohrungen entfernen
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_Bohrungen_entfernen")> _
    Sub PSW_Bearbeitung_Bohrungen_entfernen()
        ' Both command names run the same worker, so the two names always behave identically.
        Bearbeitung_Bohrungen_entfernen()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_Holes_delete")> _
    Sub PST_Modifications_Holes_delete()
        Bearbeitung_Bohrungen_entfernen()
    End Sub

    ''' <summary>
    ''' Removes every hole field from each selected object in the active drawing.
    ''' </summary>
    Sub Bearbeitung_Bohrungen_entfernen()

        Dim docEd As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor

        Dim p_Object_Id As Int64
        Dim theSelection As New PsSelection
        Dim theSelectionReturn, h As Int64

        Dim ObjProp As New PsObjectProperties

        Dim nBhr As New PsEditModification

        theSelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.AllObjects)
        ' The prompt text comes from the resource helper; the filter admits every object type, so
        ' any picked object is passed to the delete call.
        theSelectionReturn = theSelection.SelectObjects(GetPSTResources.Selection)

        Dim r_Application As New PsApplication
        ' A zero return means nothing was picked. With EnableReturnForAll set, the whole model is
        ' selected instead; otherwise a cancel message is printed and the sub ends.
        If theSelectionReturn = 0 Then
            If r_Application.GlobalSettings.EnableReturnForAll = True Then
                theSelectionReturn = theSelection.SelectAllObjects()
            Else
                docEd.WriteMessage(vbCrLf & GetPSTResources.Cancel & vbCrLf)
                Exit Sub
            End If
        End If

        ' A negative return skips both the fallback and the loop, so nothing changes and no
        ' message is printed.
        If theSelectionReturn > 0 Then
            ' The loop runs over ObjectCount rather than the return value, and a single
            ' PsEditModification is retargeted for each object via SetObjectId.
            For h = 0 To theSelection.ObjectCount - 1
                p_Object_Id = theSelection.SelectedObject(h)
                ObjProp.readFrom(p_Object_Id)

                ' set the ID of the object that should be edited
                nBhr.SetObjectId(p_Object_Id)
                ' remove all holes
                nBhr.DeleteAllHoleFields()
            Next


        End If
    End Sub

    ''' <summary>
    ''' Cuts delete
    ''' Schnitte entfernen
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_Schnitte_entfernen")> _
    Sub PSW_Bearbeitung_Schnitte_entfernen()
        ' Both command names share one worker, so they always behave the same.
        Bearbeitung_Schnitte_entfernen()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_cuts_delete")> _
    Sub PST_Modifications_cuts_delete()
        Bearbeitung_Schnitte_entfernen()
    End Sub

    ''' <summary>
    ''' Same selection, fallback and retargeting flow as the hole removal, applied to cut planes.
    ''' </summary>
    Sub Bearbeitung_Schnitte_entfernen()

        Dim docEd As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor

        Dim p_Object_Id As Int64
        Dim theSelection As New PsSelection
        Dim theSelectionReturn, h As Int64

        Dim ObjProp As New PsObjectProperties

        Dim theModification As New PsEditModification

        theSelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.AllObjects)
        theSelectionReturn = theSelection.SelectObjects(GetPSTResources.Selection)

        Dim r_Application As New PsApplication
        ' Zero means nothing was picked; the global setting decides between selecting everything
        ' and cancelling.
        If theSelectionReturn = 0 Then
            If r_Application.GlobalSettings.EnableReturnForAll = True Then
                theSelectionReturn = theSelection.SelectAllObjects()
            Else
                docEd.WriteMessage(vbCrLf & GetPSTResources.Cancel & vbCrLf)
                Exit Sub
            End If
        End If

        If theSelectionReturn > 0 Then
            ' Each object is edited on its own, so objects without cut planes are simply visited
            ' in turn.
            For h = 0 To theSelection.ObjectCount - 1
                p_Object_Id = theSelection.SelectedObject(h)
                ObjProp.readFrom(p_Object_Id)

                ' set the ID of the object that should be edited
                theModification.SetObjectId(p_Object_Id)
                ' remove all cut planes
                theModification.DeleteAllCutPlanes()
            Next


        End If
    End Sub

    ''' <summary>
    ''' Polycuts delete
    ''' PolySchnitte entfernen
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_Polyschnitte_entfernen")> _
    Sub PSW_Bearbeitung_Polyschnitte_entfernen()
        ' Both command names share one worker, so they always behave the same.
        Bearbeitung_Polyschnitte_entfernen()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_Polycuts_delete")> _
    Sub PST_Modifications_Polycuts_delete()
        Bearbeitung_Polyschnitte_entfernen()
    End Sub

    ''' <summary>
    ''' Same selection and fallback flow as the other removal workers, applied to polycuts.
    ''' </summary>
    Sub Bearbeitung_Polyschnitte_entfernen()

        Dim docEd As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor

        Dim p_Object_Id As Int64
        Dim theSelection As New PsSelection
        Dim theSelectionReturn, h As Int64

        Dim ObjProp As New PsObjectProperties

        Dim theModification As New PsEditModification

        theSelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.AllObjects)
        theSelectionReturn = theSelection.SelectObjects(GetPSTResources.Selection)

        Dim r_Application As New PsApplication
        ' Zero means nothing was picked; the global setting decides between selecting everything
        ' and cancelling with a message.
        If theSelectionReturn = 0 Then
            If r_Application.GlobalSettings.EnableReturnForAll = True Then
                theSelectionReturn = theSelection.SelectAllObjects()
            Else
                docEd.WriteMessage(vbCrLf & GetPSTResources.Cancel & vbCrLf)
                Exit Sub
            End If
        End If

        If theSelectionReturn > 0 Then
            ' One modification object serves every selected object; SetObjectId must come before
            ' the delete call so the right object is edited.
            For h = 0 To theSelection.ObjectCount - 1
                p_Object_Id = theSelection.SelectedObject(h)
                ObjProp.readFrom(p_Object_Id)

                ' set the ID of the object that should be edited
                theModification.SetObjectId(p_Object_Id)
                ' remove all predefined cuts
                theModification.DeleteAllPolycuts()
            Next


        End If
    End Sub

    ''' <summary>
    ''' Outlets delete
    ''' Auslassungen entfernen
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_Auslassungen_entfernen")> _
    Sub PSW_Bearbeitung_Auslassungen_entfernen()
        ' Both command names share one worker, so they always behave the same.
        Bearbeitung_Auslassungen_entfernen()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_outlets_delete")> _
    Sub PST_Modifications_outlets_delete()
        Bearbeitung_Auslassungen_entfernen()
    End Sub

    ''' <summary>
    ''' Same selection and fallback flow as the other removal workers, applied to outlets.
    ''' </summary>
    Sub Bearbeitung_Auslassungen_entfernen()

        Dim docEd As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor

        Dim p_Object_Id As Int64
        Dim theSelection As New PsSelection
        Dim theSelectionReturn, h As Int64

        Dim ObjProp As New PsObjectProperties

        Dim theModification As New PsEditModification

        theSelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.AllObjects)
        theSelectionReturn = theSelection.SelectObjects(GetPSTResources.Selection)

        Dim r_Application As New PsApplication
        ' Zero means nothing was picked; without EnableReturnForAll the user sees the cancel text
        ' and nothing is edited.
        If theSelectionReturn = 0 Then
            If r_Application.GlobalSettings.EnableReturnForAll = True Then
                theSelectionReturn = theSelection.SelectAllObjects()
            Else
                docEd.WriteMessage(vbCrLf & GetPSTResources.Cancel & vbCrLf)
                Exit Sub
            End If
        End If

        If theSelectionReturn > 0 Then
            ' Each object in the selection is targeted in turn before its outlets are removed.
            For h = 0 To theSelection.ObjectCount - 1
                p_Object_Id = theSelection.SelectedObject(h)
                ObjProp.readFrom(p_Object_Id)

                ' set the ID of the object that should be edited
                theModification.SetObjectId(p_Object_Id)
                ' remove all outlets created with polylines
                theModification.DeleteAllOutlets()
            Next


        End If
    End Sub

    ''' <summary>
    ''' bevels delete
    ''' Fasen entfernen
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_Fasen_entfernen")> _
    Sub PSW_Bearbeitung_Fasen_entfernen()
        ' Routes to the bevel removal worker, Bearbeitung_Fasen_entfernen.
        Bearbeitung_Fasen_entfernen()
    End Sub
    ''' <summary>
    ''' The English command name "facet" maps to the same bevel removal worker as the German name,
    ''' so both behave identically.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_facet_delete")> _
    Sub PST_Modifications_facet_delete()
        Bearbeitung_Fasen_entfernen()
    End Sub

End Class
End Namespace
