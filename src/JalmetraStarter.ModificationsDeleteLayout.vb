' Provides the commands that remove modifications from selected ProStructures parts, and the
' command that opens the layout window. Each removal routine limits picking to part objects and
' prompts the user. If nothing is picked, it either takes every object, when the global
' EnableReturnForAll setting allows it, or prints a cancel message and stops. It then points one
' shared PsEditModification at each selected id and calls its delete methods. The layout routine
' captions the LAYH001 form from the language resource file, restores control state and window
' position from temp files, then shows it. Each command is reachable under a German PSW_ name and
' an English PST_ name that both run the same worker.
Imports System.Text
Imports Bentley.ProStructures.Tools
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Search
Imports Bentley.ProStructures.Modification.Edit

Imports System.Windows.Forms
Imports Bentley.ProStructures.Output
Imports Bentley.ProStructures.Modification.Create


Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

    ' SM040 Fasen-Bearbeitungen entfernen
    Sub Bearbeitung_Fasen_entfernen()
        ' The editor of the active document is used only to print the cancel message when the
        ' selection is empty and select-all is not enabled.
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim selObjId As Long
        Dim psSel As New PsSelection
        Dim numSelObj As Long
        Dim index As Long
        Dim psProperty As New PsObjectProperties
        Dim psModify As New PsEditModification

        ' The filter restricts picking to part objects, so every id handed to the modification
        ' object below is a part.
        psSel.SetSelectionFilter(SelectionFilter.SelectPartObjects)
        'Selektion abwarten
        numSelObj = psSel.SelectObjects(GetPSTResources.Selection)
        Dim psApp As New PsApplication
        ' An empty pick is read as pressing return: with EnableReturnForAll set, every object is
        ' selected and numSelObj takes that count; otherwise the cancel text, framed by CR LF, is
        ' printed and nothing is changed.
        If numSelObj = 0 Then
            If psApp.GlobalSettings.EnableReturnForAll Then
                numSelObj = psSel.SelectAllObjects
            Else
                ed.WriteMessage(Chr(13) & Chr(10) & GetPSTResources.Cancel & Chr(13) & Chr(10))
                Exit Sub
            End If
        End If

        'Fasen entfernen
        If numSelObj > 0 Then
            ' The loop runs over psSel.ObjectCount with zero-based indices, so three selected
            ' parts give indices 0, 1 and 2.
            For index = 0 To psSel.ObjectCount - 1
                'Objekt Id ermitteln
                selObjId = psSel.SelectedObject(index)
                psProperty.readFrom(selObjId)
                ' The same PsEditModification instance is retargeted for each part, so SetObjectId
                ' must come before the delete call or the call would act on the previous part.
                psModify.SetObjectId(selObjId)

                'Fasen entfernen
                psModify.DeleteAllFacets()

            Next

        End If

    End Sub

    ' SM040
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_Kanten_entfernen")>
    Sub PSW_Bearbeitung_Kanten_entfernen()
        ' Both command names run the same worker, so the German and English commands behave
        ' identically.
        Bearbeitung_Kanten_entfernen()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_edges_delete")>
    Sub PST_Modifications_edges_delete()
        Bearbeitung_Kanten_entfernen()
    End Sub

    ''' <summary>
    ''' Follows the same selection and fallback flow as the facet removal and differs only in the
    ''' call per part, which removes the plate break edge.
    ''' </summary>
    Sub Bearbeitung_Kanten_entfernen()
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim selObjId As Long
        Dim psSel As New PsSelection
        Dim numSelObj As Long
        Dim index As Long
        Dim psProperty As New PsObjectProperties
        Dim psModify As New PsEditModification

        psSel.SetSelectionFilter(SelectionFilter.SelectPartObjects)
        'Selektion abwarten
        numSelObj = psSel.SelectObjects(GetPSTResources.Selection)
        Dim psApp As New PsApplication
        If numSelObj = 0 Then
            If psApp.GlobalSettings.EnableReturnForAll Then
                numSelObj = psSel.SelectAllObjects
            Else
                ed.WriteMessage(Chr(13) & Chr(10) & GetPSTResources.Cancel & Chr(13) & Chr(10))
                Exit Sub
            End If
        End If

        'Kanten entfernen
        If numSelObj > 0 Then
            ' Each selected part is retargeted and has its plate break edge deleted, one part
            ' after another.
            For index = 0 To psSel.ObjectCount - 1
                'Objekt Id ermitteln
                selObjId = psSel.SelectedObject(index)
                psProperty.readFrom(selObjId)
                psModify.SetObjectId(selObjId)

                'Kante entfernen
                psModify.DeletePlateBreakEdge()

            Next

        End If

    End Sub


    ' SM050
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_Boolean_entfernen")>
    Sub PSW_Bearbeitung_Boolean_entfernen()
        Bearbeitung_Boolean_entfernen()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_Boolean_delete")>
    Sub PST_Modifications_Boolean_delete()
        Bearbeitung_Boolean_entfernen()
    End Sub

    ''' <summary>
    ''' Same selection and fallback flow as the other removal routines; per part it deletes all
    ''' subbodies, the boolean modifications.
    ''' </summary>
    Sub Bearbeitung_Boolean_entfernen()
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim selObjId As Long
        Dim psSel As New PsSelection
        Dim numSelObj As Long
        Dim index As Long
        Dim psProperty As New PsObjectProperties
        Dim psModify As New PsEditModification

        psSel.SetSelectionFilter(SelectionFilter.SelectPartObjects)
        'Selektion abwarten
        numSelObj = psSel.SelectObjects(GetPSTResources.Selection)
        Dim psApp As New PsApplication
        If numSelObj = 0 Then
            If psApp.GlobalSettings.EnableReturnForAll Then
                numSelObj = psSel.SelectAllObjects
            Else
                ed.WriteMessage(Chr(13) & Chr(10) & GetPSTResources.Cancel & Chr(13) & Chr(10))
                Exit Sub
            End If
        End If

        'Booleans entfernen
        If numSelObj > 0 Then
            For index = 0 To psSel.ObjectCount - 1
                'Objekt Id ermitteln
                selObjId = psSel.SelectedObject(index)
                psProperty.readFrom(selObjId)
                psModify.SetObjectId(selObjId)

                'Boolean entfernen
                psModify.DeleteAllSubbodies()

            Next

        End If

    End Sub

    ' SM060
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_alle_entfernen")>
    Sub PSW_Bearbeitung_alle_entfernen()
        Bearbeitung_alle_entfernen()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_all_delete")>
    Sub PST_Modifications_all_delete()
        Bearbeitung_alle_entfernen()
    End Sub

    ''' <summary>
    ''' Strips every modification kind handled in this file from each selected part with seven
    ''' delete calls in a row, all acting on the id set just before them.
    ''' </summary>
    Sub Bearbeitung_alle_entfernen()
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim selObjId As Long
        Dim psSel As New PsSelection
        Dim numSelObj As Long
        Dim index As Long
        Dim psProperty As New PsObjectProperties
        Dim psModify As New PsEditModification

        psSel.SetSelectionFilter(SelectionFilter.SelectPartObjects)
        'Selektion abwarten
        numSelObj = psSel.SelectObjects(GetPSTResources.Selection)
        Dim psApp As New PsApplication
        If numSelObj = 0 Then
            If psApp.GlobalSettings.EnableReturnForAll Then
                numSelObj = psSel.SelectAllObjects
            Else
                ed.WriteMessage(Chr(13) & Chr(10) & GetPSTResources.Cancel & Chr(13) & Chr(10))
                Exit Sub
            End If
        End If

        'Bearbeitung entfernen
        If numSelObj > 0 Then
            For index = 0 To psSel.ObjectCount - 1
                'Objekt Id ermitteln
                selObjId = psSel.SelectedObject(index)
                psProperty.readFrom(selObjId)
                psModify.SetObjectId(selObjId)


                ' Hole fields, cut planes, polycuts, outlets, facets, the plate break edge and
                ' subbodies are deleted in this order for the current part.
                psModify.DeleteAllHoleFields()
                psModify.DeleteAllCutPlanes()
                psModify.DeleteAllPolycuts()
                psModify.DeleteAllOutlets()
                psModify.DeleteAllFacets()
                psModify.DeletePlateBreakEdge()
                psModify.DeleteAllSubbodies()

            Next

        End If

    End Sub


    ' SM070 Fenster Darstellung
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Darstellung")>
    Sub PSW_Darstellung()
        Darstellung()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Layout")>
    Sub PST_Layout()
        Darstellung()
    End Sub

    ''' <summary>
    ''' Builds the layout form, applies language captions, restores saved control states, then
    ''' positions and shows the window; captions and combo items must be loaded before the saved
    ''' state, because saved combo indices refer to the loaded items.
    ''' </summary>
    Sub Darstellung()

        Dim PSTLayo As New LAYH001

        ' Only the form's top-level controls and the direct children of GroupBox1 are collected;
        ' both file loops below match names only against this list.
        Dim objectList As New System.Collections.ArrayList
        Dim arControl As System.Windows.Forms.Control
        For Each arControl In PSTLayo.Controls
            objectList.Add(arControl)
        Next
        For Each arControl In PSTLayo.GroupBox1.Controls
            objectList.Add(arControl)
        Next

        ' Sprache laden
        If System.IO.File.Exists(PSTResourceFile()) Then
            Dim readLine As String
            Dim k As Long = 0
            Dim objectControl As System.Windows.Forms.Control
            Dim expandComboBox As System.Windows.Forms.ComboBox
            ' The language file is read with the system default encoding, one entry per line.
            Dim resourceLines() = System.IO.File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default)
            Do Until k > resourceLines.Length - 1
                readLine = resourceLines(k)
                ' Only lines starting with "LAY" are used; their first seven characters are the
                ' key compared with control names, and the text after the first "=" becomes the
                ' caption. For "LAYL005=Width", Mid from the "=" gives "=Width" (at most 300
                ' characters), and Right with length minus one drops the "=" to leave "Width".
                If Left(readLine, 3) = "LAY" Then
                    ' A key equal to the form's own name sets the window title.
                    If PSTLayo.Name = Left(readLine, 7) Then PSTLayo.Text = Right(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300), Len(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300)) - 1)
                    For Each objectControl In objectList
                        ' Types are compared exactly with Is, so a control of a derived type
                        ' matches none of these branches.
                        If objectControl.GetType() Is GetType(Label) Then
                            If objectControl.Name = Left(readLine, 7) Then objectControl.Text = Right(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300), Len(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300)) - 1)
                        ElseIf objectControl.GetType() Is GetType(Button) Then
                            If objectControl.Name = Left(readLine, 7) Then objectControl.Text = Right(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300), Len(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300)) - 1)
                        ElseIf objectControl.GetType() Is GetType(TabPage) Then
                            If objectControl.Name = Left(readLine, 7) Then objectControl.Text = Right(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300), Len(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300)) - 1)
                        ElseIf objectControl.GetType() Is GetType(CheckBox) Then
                            If objectControl.Name = Left(readLine, 7) Then objectControl.Text = Right(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300), Len(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300)) - 1)
                        ElseIf objectControl.GetType() Is GetType(RadioButton) Then
                            If objectControl.Name = Left(readLine, 7) Then objectControl.Text = Right(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300), Len(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300)) - 1)
                        ElseIf objectControl.GetType() Is GetType(GroupBox) Then
                            If objectControl.Name = Left(readLine, 7) Then objectControl.Text = Right(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300), Len(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300)) - 1)
                        ElseIf objectControl.GetType() Is GetType(ComboBox) Then
                            ' For combo boxes a matching line adds an item instead of setting the
                            ' text, so several lines with the same key fill the list in file
                            ' order.
                            If objectControl.Name = Left(readLine, 7) Then expandComboBox = objectControl : expandComboBox.Items.Add(Right(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300), Len(Mid(resourceLines(k), InStr(resourceLines(k), "="), 300)) - 1))
                        End If
                    Next
                End If
                k = k + 1
            Loop

        End If

        ' The settings file holds key=value lines whose key is a control name plus a suffix: "ena"
        ' for Enabled, "che" for Checked, "ind" for SelectedIndex and "txt" for Text.
        Dim TextDatei As String = PSTTempPath() + "\PST_Layout.tmp"
        ' Vorhandene DimEinst übertragen
        If System.IO.File.Exists(TextDatei) Then
            Dim k As Long = 0
            Dim objectControl As System.Windows.Forms.Control
            Dim settingLines(-1) As String
            settingLines = System.IO.File.ReadAllLines(TextDatei, System.Text.Encoding.Default)
            Do Until k > settingLines.Length - 1
                For Each objectControl In objectList
                    ' The key is the line minus its tail from the "=", taking at most 100
                    ' characters of tail. For "LAYO001che=True", the "=" is at position 11, the
                    ' tail "=True" has length 5, and Left(…, 10) yields "LAYO001che".
                    If objectControl.Name & "ena" = Left(settingLines(k), (Len(settingLines(k)) - Len(Mid(settingLines(k), InStr(settingLines(k), "="), 100)))) Then
                        ' Only the exact value "True" enables the control; any other value
                        ' disables it. The value is read from a tail of at most 10 characters, so
                        ' at most 9 characters after the "=".
                        If Right(Mid(settingLines(k), InStr(settingLines(k), "="), 10), Len(Mid(settingLines(k), InStr(settingLines(k), "="), 10)) - 1) = "True" Then objectControl.Enabled = True Else objectControl.Enabled = False
                    End If

                    If objectControl.GetType Is GetType(CheckBox) Then
                        If objectControl.Name & "che" = Left(settingLines(k), (Len(settingLines(k)) - Len(Mid(settingLines(k), InStr(settingLines(k), "="), 100)))) Then
                            Dim setCheck As CheckBox = objectControl
                            ' The string value is converted implicitly to Boolean when assigned to
                            ' Checked.
                            setCheck.Checked = Right(Mid(settingLines(k), InStr(settingLines(k), "="), 10), Len(Mid(settingLines(k), InStr(settingLines(k), "="), 10)) - 1)
                        End If
                    ElseIf objectControl.GetType Is GetType(RadioButton) Then
                        If objectControl.Name & "che" = Left(settingLines(k), (Len(settingLines(k)) - Len(Mid(settingLines(k), InStr(settingLines(k), "="), 100)))) Then
                            Dim setCheck As RadioButton = objectControl
                            setCheck.Checked = Right(Mid(settingLines(k), InStr(settingLines(k), "="), 10), Len(Mid(settingLines(k), InStr(settingLines(k), "="), 10)) - 1)
                        End If
                    ElseIf objectControl.GetType Is GetType(ComboBox) Then
                        If objectControl.Name & "ind" = Left(settingLines(k), (Len(settingLines(k)) - Len(Mid(settingLines(k), InStr(settingLines(k), "="), 100)))) Then
                            Dim setCombo As ComboBox = objectControl
                            ' The text is converted implicitly to an integer index into the items
                            ' added from the language file above.
                            setCombo.SelectedIndex = Right(Mid(settingLines(k), InStr(settingLines(k), "="), 10), Len(Mid(settingLines(k), InStr(settingLines(k), "="), 10)) - 1)
                        End If
                    ElseIf objectControl.GetType Is GetType(TextBox) Then
                        ' For text boxes the tail is taken without a length limit, so the whole
                        ' value after the "=" is compared and restored.
                        If objectControl.Name & "txt" = Left(settingLines(k), (Len(settingLines(k)) - Len(Mid(settingLines(k), InStr(settingLines(k), "="))))) Then
                            ' The whole text after "=" is restored.
                            objectControl.Text = Right(Mid(settingLines(k), InStr(settingLines(k), "=")), Len(Mid(settingLines(k), InStr(settingLines(k), "="))) - 1)
                        End If
                    ElseIf objectControl.GetType Is GetType(TabControl) Then
                        If objectControl.Name & "ind" = Left(settingLines(k), (Len(settingLines(k)) - Len(Mid(settingLines(k), InStr(settingLines(k), "="), 100)))) Then
                            Dim setTab As TabControl = objectControl
                            ' The saved index selects the active tab page of the tab control.
                            setTab.SelectedIndex = Right(Mid(settingLines(k), InStr(settingLines(k), "="), 10), Len(Mid(settingLines(k), InStr(settingLines(k), "="), 10)) - 1)
                        End If
                    End If
                Next
                k = k + 1
            Loop
        End If

        ' The default position centres the form on the primary screen's working area. With a width
        ' of 1920 and a form width of 400, X = 960 − 200 = 760.
        Dim TmpPath As String = PSTTempPath() + "\PST_Layout_WndCfg.tmp"
        Dim X As Long = (Screen.PrimaryScreen.WorkingArea.Width / 2) - (PSTLayo.Width / 2)
        Dim Y As Long = (Screen.PrimaryScreen.WorkingArea.Height / 2) - (PSTLayo.Height / 2)
        ' A saved window configuration overrides the centred position: its first line is X and its
        ' second is Y, each converted implicitly to Long.
        If System.IO.File.Exists(TmpPath) Then
            Dim TK() As String
            TK = System.IO.File.ReadAllLines(TmpPath, System.Text.Encoding.Default)
            X = TK(0)
            Y = TK(1)
        End If

        ' The form is shown before the position and size are set; GroupBox1's visibility then
        ' follows LAYO001's checked state as restored from the settings file.
        PSTLayo.Show()
        If PSTLayo.LAYO001.Checked = True Then PSTLayo.GroupBox1.Visible = True Else PSTLayo.GroupBox1.Visible = False
        ' Labels LAYL005 to LAYL008 are hidden every time the window opens, whatever the resource
        ' file gave them as captions.
        PSTLayo.LAYL005.Hide()
        PSTLayo.LAYL006.Hide()
        PSTLayo.LAYL007.Hide()
        PSTLayo.LAYL008.Hide()
        PSTLayo.Left = X
        PSTLayo.Top = Y
        ' AutoSize is switched on so the form fits its contents. It then grows by 10 pixels in
        ' each direction and is switched off again, so the enlarged size stays fixed.
        PSTLayo.AutoSize = True
        PSTLayo.Height = PSTLayo.Height + 10
        PSTLayo.Width = PSTLayo.Width + 10
        PSTLayo.AutoSize = False
        PSTLayo.BringToFront()

    End Sub

    ' SM080 Objektbasierte Suche
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_objektbasierte_Suche")>
    Sub PSW_objektbasierte_Suche()
        ' Both search command names forward to objektbasierte_Suche without any selection or setup
        ' of their own.
        objektbasierte_Suche()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_objectbased_filter")>
    Sub PST_objectbased_filter()
        objektbasierte_Suche()
    End Sub

End Class
End Namespace
