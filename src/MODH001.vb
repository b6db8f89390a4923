' Finds or removes hole fields on ProStructures beams and plates, filtered by hole kind and by one
' size criterion. The search button and the remove button read the same inputs. Each prompts for
' beams and plates, or takes all of them when the global return-for-all setting is on, and walks
' every hole field of each object. A field is classified from its DrillBasic data: the sign of
' CounterSunkSecond, MaximalLength, AxisDistance and the threaded flag. Search passes the matching
' objects to HideExcludeParts, while remove deletes the matching fields and writes the object data
' back. The CheckedChanged and SelectedIndexChanged handlers only switch captions and which inputs
' are enabled or visible.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput

Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Modification.Edit
Imports Bentley.ProStructures.Modification

Imports Bentley.ProStructures.Assignment

Namespace ProSteelTools
Partial Public Class MODH001
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Search handler: parses the inputs, gets the objects, and adds an object to oSelHide for each
    ''' of its hole fields that matches a checked hole kind and the active criterion, then hands
    ''' oSelHide to HideExcludeParts with False. It mirrors BoEntfernen_Click step for step except
    ''' for the loop direction and the action taken, so a change to a rule has to be made in both.
    ''' </summary>
    Private Sub BoSuchen_Click(
                               ByVal sender As System.Object,
                               ByVal e As System.EventArgs) Handles MODB004.Click
        WriteTemp()

        ' The form is hidden here and closed only at the end or on a range error; the exits on a
        ' bad axis value or an empty selection return with it hidden but still open.
        Me.Hide()

        'Cad application, document, editor

        Dim oEditor As Editor
        ' The editor of the active document is used only to report an empty selection.
        oEditor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor


        'variabes

        Dim objId As Long

        Dim oSelection As New PsSelection

        Dim nSelectObject As Long
        Dim i As Integer

        ' readFrom loads each object in turn; this handler writes nothing back, unlike
        ' BoEntfernen_Click.
        Dim oPsObjectProperties As New Bentley.ProStructures.Property.PsObjectProperties
        Dim oPsEditModification As New PsEditModification
        Dim oPsDisplayClassManager As New PsDisplayClassManager

        ' Starts empty and gathers objects with a matching hole field; an object with several
        ' matching fields is added once per field.
        Dim oSelHide As New PsSelection


        'user input

        Dim dDurchmesser As Double
        ' Empty or non-numeric text gives a diameter of 0, so with the diameter criterion only
        ' holes whose Diameter is exactly 0 would match.
        If BoZuDurchmV.Text = "" Then
            dDurchmesser = 0
        Else
            If IsNumeric(BoZuDurchmV.Text) = True Then
                ' Assigning the text to a Double uses Visual Basic's implicit conversion, which
                ' follows the current culture like IsNumeric above; for example "18" becomes 18.0.
                dDurchmesser = BoZuDurchmV.Text
            Else
                dDurchmesser = 0
            End If
        End If

        ' Range bounds are parsed the same way, so an empty or invalid bound becomes 0.
        Dim dMaxbereich As Double
        If BoZuBereichMax.Text = "" Then
            dMaxbereich = 0
        Else
            If IsNumeric(BoZuBereichMax.Text) = True Then
                dMaxbereich = BoZuBereichMax.Text
            Else
                dMaxbereich = 0
            End If
        End If

        Dim dMinbereich As Double
        If BoZuBereichMin.Text = "" Then
            dMinbereich = 0
        Else
            If IsNumeric(BoZuBereichMin.Text) = True Then
                dMinbereich = BoZuBereichMin.Text
            Else
                dMinbereich = 0
            End If
        End If

        ' With the range criterion the lower bound must be strictly below the upper one: min 10
        ' and max 10, or both boxes empty (0 and 0), show MODL005 and close the form before
        ' anything is selected.
        If MODR003.Checked = True Then
            If dMinbereich = dMaxbereich Then
                MsgBox(MODL005.Text)
                Me.Close()
                Exit Sub
            End If
            If dMinbereich > dMaxbereich Then
                MsgBox(MODL005.Text)
                Me.Close()
                Exit Sub
            End If
        End If

        ' The axis value is parsed whatever criterion is checked, so non-numeric text left in
        ' BoZuAchseV ends the run even when MODR004 is not used.
        Dim dAchsenabs As Double
        If BoZuAchseV.Text = "" Then
            dAchsenabs = 0
        Else
            If IsNumeric(BoZuAchseV.Text) = True Then
                dAchsenabs = BoZuAchseV.Text
            Else
                dAchsenabs = 0
                ' Unlike the other inputs, a bad axis value is reported through Utils.oPsMsg and
                ' ends the handler instead of falling back to 0.
                Utils.oPsMsg(MODL004.Text & vbCrLf)
                Exit Sub
            End If
        End If

        'select of the objects

        oSelection.SetSelectionFilter(SelectionFilter.Beams + SelectionFilter.Plates)

        ' Only beams and plates can be picked, per the filter set above; the return value is the
        ' number of picked objects.
        nSelectObject = oSelection.SelectObjects(MODL003.Text)

        Dim oPsApplication As New PsApplication

        ' An empty pick selects all objects when the global EnableReturnForAll setting is on;
        ' otherwise MODL004 is written to the command line and nothing changes.
        If nSelectObject = 0 Then
            If oPsApplication.GlobalSettings.EnableReturnForAll = True Then
                nSelectObject = oSelection.SelectAllObjects()
            Else
                oEditor.WriteMessage(vbCrLf & MODL004.Text & vbCrLf)
                Exit Sub
            End If
        End If
        ' The loop bound comes from ObjectCount rather than nSelectObject, so it covers whatever
        ' the selection now holds, including the select-all case.
        If nSelectObject > 0 Then
            For i = 0 To (oSelection.ObjectCount - 1)
                objId = oSelection.SelectedObject(i)
                oPsObjectProperties.readFrom(objId)

                ' HoleFieldCount, the handles and HoleField below all refer to the object set
                ' here.
                oPsEditModification.SetObjectId(objId)

                If oPsEditModification.HoleFieldCount > 0 Then
                    Dim oPsHoleField As New Bentley.ProStructures.Modification.ObjectData.PsHoleField
                    Dim oPsDrillBasic As New PsDrillBasic
                    Dim j As Integer
                    ' Fields are walked by number; each number is turned into a handle, and
                    ' HoleField takes the handle.
                    For j = 0 To (oPsEditModification.HoleFieldCount - 1)

                        Dim HoleObjecID As Long = oPsEditModification.GetHoleFieldHandleFromNumber(j)

                        oPsHoleField = oPsEditModification.HoleField(HoleObjecID)

                        ' DrillBasic holds every property used below to classify the field and to
                        ' test the criterion.
                        oPsDrillBasic = oPsHoleField.DrillBasic
                        ' A plain hole fits none of the other kinds: the empty ElseIf branches
                        ' skip any field with a countersink of either sign, a maximal length, an
                        ' axis distance or a thread, and only the final Else acts.
                        If BoFiBohrung.Checked = True Then
                            If oPsDrillBasic.CounterSunkSecond > 0 Then
                            ElseIf oPsDrillBasic.CounterSunkSecond < 0 Then
                            ElseIf oPsDrillBasic.MaximalLength > 0 Then
                            ElseIf oPsDrillBasic.AxisDistance > 0 Then
                            ElseIf oPsDrillBasic.ThreadedHole = True Then
                            Else
                                ' With no criterion, or with MODR004, which keeps its checked
                                ' state when BoFiBohrung disables it, every plain hole counts.
                                If MODR001.Checked = True Or MODR004.Checked = True Then
                                    oSelHide.AddObject(objId)
                                ElseIf MODR002.Checked = True Then
                                    ' Diameter and the entered value are compared as exact
                                    ' Doubles: an entry of 18 matches a Diameter of 18 but not
                                    ' 17.999.
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oSelHide.AddObject(objId)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    ' The range is inclusive at both ends: with min 12 and max 20,
                                    ' diameters 12 and 20 match and 22 does not.
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oSelHide.AddObject(objId)
                                    End If
                                End If
                            End If
                        End If

                        ' A positive CounterSunkSecond marks this kind; unlike the plain-hole test
                        ' it is not exclusive, so a field that also has a thread or a length still
                        ' qualifies.
                        If BoFiSenk.Checked = True Then
                            If oPsDrillBasic.CounterSunkSecond > 0 Then
                                ' MODR001 and MODR004 both take every field of this kind; the
                                ' diameter and range tests that follow form a separate If chain.
                                If MODR001.Checked = True Or MODR004.Checked = True Then
                                    oSelHide.AddObject(objId)
                                End If
                                If MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oSelHide.AddObject(objId)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oSelHide.AddObject(objId)
                                    End If
                                End If
                            End If
                        End If
                        ' A negative CounterSunkSecond marks this kind; the criteria apply exactly
                        ' as for the positive case above.
                        If BoFiStufe.Checked = True Then
                            If oPsDrillBasic.CounterSunkSecond < 0 Then
                                If MODR001.Checked = True Or MODR004.Checked = True Then
                                    oSelHide.AddObject(objId)
                                End If
                                If MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oSelHide.AddObject(objId)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oSelHide.AddObject(objId)
                                    End If
                                End If
                            End If
                        End If

                        ' A positive MaximalLength marks this kind, and here MODR004 has a test of
                        ' its own, so MODR001 alone takes every such field.
                        If BoFiSack.Checked = True Then
                            If oPsDrillBasic.MaximalLength > 0 Then
                                If MODR001.Checked = True Then
                                    oSelHide.AddObject(objId)
                                ElseIf MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oSelHide.AddObject(objId)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oSelHide.AddObject(objId)
                                    End If
                                ElseIf MODR004.Checked = True Then
                                    ' MODR004 compares MaximalLength with the value from
                                    ' BoZuAchseV, again as an exact Double match.
                                    If oPsDrillBasic.MaximalLength = dAchsenabs Then
                                        oSelHide.AddObject(objId)
                                    End If
                                End If
                            End If
                        End If

                        ' Threaded holes count only when none of the earlier properties is set: a
                        ' threaded field with a countersink, a maximal length or an axis distance
                        ' falls into an empty branch and is skipped.
                        If BoFiGewinde.Checked = True Then
                            If oPsDrillBasic.CounterSunkSecond > 0 Then
                            ElseIf oPsDrillBasic.CounterSunkSecond < 0 Then
                            ElseIf oPsDrillBasic.MaximalLength > 0 Then
                            ElseIf oPsDrillBasic.AxisDistance > 0 Then
                            ElseIf oPsDrillBasic.ThreadedHole = True Then
                                If MODR001.Checked = True Or MODR004.Checked = True Then
                                    oSelHide.AddObject(objId)
                                ElseIf MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oSelHide.AddObject(objId)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oSelHide.AddObject(objId)
                                    End If
                                End If
                            End If
                        End If

                        ' A positive AxisDistance marks this kind; a field with both MaximalLength
                        ' and AxisDistance can match here and under the previous kind as well,
                        ' adding the object twice.
                        If BoFiLang.Checked = True Then
                            If oPsDrillBasic.AxisDistance > 0 Then
                                If MODR001.Checked = True Then
                                    oSelHide.AddObject(objId)
                                ElseIf MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oSelHide.AddObject(objId)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oSelHide.AddObject(objId)
                                    End If
                                ElseIf MODR004.Checked = True Then
                                    ' Exact comparison with the BoZuAchseV value; an empty box
                                    ' gives 0, which cannot match because only a positive
                                    ' AxisDistance reaches this test.
                                    If oPsDrillBasic.AxisDistance = dAchsenabs Then
                                        oSelHide.AddObject(objId)
                                    End If
                                End If
                            End If
                        End If

                    Next j

                End If

            Next i
            'show 
            oPsDisplayClassManager.HideExcludeParts(oSelHide, False)
        End If

        ' Reached after HideExcludeParts, or directly when no objects were selected.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes the form without reading inputs or touching the drawing.
    ''' </summary>
    Private Sub BoAbbrechen_Click(
                                  ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) Handles MODB007.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Relabels the group and turns the fourth criterion into an AxisDistance comparison;
    ''' BoZuAchseV is enabled here only if MODR004 is already checked, otherwise
    ''' BoZuAchse_CheckedChanged enables it later. Clearing the box changes nothing.
    ''' </summary>
    Private Sub BoFiLang_CheckedChanged(
                                        ByVal sender As Object,
                                        ByVal e As System.EventArgs) Handles BoFiLang.CheckedChanged
        If BoFiLang.Checked = True Then
            MODG001.Text = MODL006.Text
            MODR004.Text = MODL013.Text
            MODR004.Enabled = True
            If MODR004.Checked = True Then
                BoZuAchseV.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Plain holes have no test for the fourth criterion, so MODR004 and its value box are
    ''' disabled; MODR004 keeps its checked state, which the click handlers then treat like no
    ''' criterion.
    ''' </summary>
    Private Sub BoFiBohrung_CheckedChanged(
                                           ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles BoFiBohrung.CheckedChanged
        If BoFiBohrung.Checked = True Then
            MODG001.Text = MODL007.Text
            MODR004.Enabled = False
            BoZuAchseV.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Same control state as for plain holes, with the group caption from MODL008.
    ''' </summary>
    Private Sub BoFiSenk_CheckedChanged(
                                        ByVal sender As System.Object,
                                        ByVal e As System.EventArgs) Handles BoFiSenk.CheckedChanged
        If BoFiSenk.Checked = True Then
            MODG001.Text = MODL008.Text
            MODR004.Enabled = False
            BoZuAchseV.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Same control state as for plain holes, with the group caption from MODL009.
    ''' </summary>
    Private Sub BoFiStufe_CheckedChanged(
                                         ByVal sender As System.Object,
                                         ByVal e As System.EventArgs) Handles BoFiStufe.CheckedChanged
        If BoFiStufe.Checked = True Then
            MODG001.Text = MODL009.Text
            MODR004.Enabled = False
            BoZuAchseV.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Mirrors BoFiLang_CheckedChanged, but captions the fourth criterion with MODL012, the case
    ''' where it compares MaximalLength.
    ''' </summary>
    Private Sub BoFiSack_CheckedChanged(
                                        ByVal sender As System.Object,
                                        ByVal e As System.EventArgs) Handles BoFiSack.CheckedChanged
        If BoFiSack.Checked = True Then
            MODG001.Text = MODL010.Text
            MODR004.Text = MODL012.Text
            MODR004.Enabled = True
            If MODR004.Checked = True Then
                BoZuAchseV.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Threaded holes use the plain-hole control state with the MODL011 caption.
    ''' </summary>
    Private Sub BoFiGewinde_CheckedChanged(
                                           ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles BoFiGewinde.CheckedChanged
        If BoFiGewinde.Checked = True Then
            MODG001.Text = MODL011.Text
            MODR004.Enabled = False
            BoZuAchseV.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Only the diameter box is editable while this criterion is checked; the disabled boxes are
    ''' still parsed by the click handlers.
    ''' </summary>
    Private Sub BoZuDurchm_CheckedChanged(
                                          ByVal sender As System.Object,
                                          ByVal e As System.EventArgs) Handles MODR002.CheckedChanged
        If MODR002.Checked = True Then

            BoZuDurchmV.Enabled = True
            BoZuBereichMin.Enabled = False
            BoZuBereichMax.Enabled = False
            BoZuAchseV.Enabled = False


        End If

    End Sub

    ''' <summary>
    ''' Enables both range bounds, which the click handlers then require to satisfy min &lt; max.
    ''' </summary>
    Private Sub BoZuBereich_CheckedChanged(
                                           ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles MODR003.CheckedChanged
        If MODR003.Checked = True Then
            BoZuBereichMin.Enabled = True
            BoZuBereichMax.Enabled = True

            BoZuDurchmV.Enabled = False
            BoZuAchseV.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Enables the axis value box and disables the others whenever MODR004's checked state changes
    ''' while MODR004 is enabled.
    ''' </summary>
    Private Sub BoZuAchse_CheckedChanged(
                                          ByVal sender As System.Object,
                                          ByVal e As System.EventArgs) Handles MODR004.CheckedChanged
        If MODR004.Enabled = True Then

            BoZuAchseV.Enabled = True

            BoZuDurchmV.Enabled = False
            BoZuBereichMin.Enabled = False
            BoZuBereichMax.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' No criterion: every value box is disabled, and every field of the checked kinds is taken;
    ''' for the MaximalLength and AxisDistance kinds only this radio does that.
    ''' </summary>
    Private Sub BoZuKein_CheckedChanged(
                                        ByVal sender As System.Object,
                                        ByVal e As System.EventArgs) Handles MODR001.CheckedChanged
        If MODR001.Checked = True Then
            BoZuDurchmV.Enabled = False
            BoZuBereichMin.Enabled = False
            BoZuBereichMax.Enabled = False
            BoZuAchseV.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Remove handler: same parsing, selection and classification as BoSuchen_Click, but each
    ''' matching field is deleted by its handle and the object's data is written back with
    ''' UpdateObjectData; the display is not changed.
    ''' </summary>
    Private Sub BoEntfernen_Click(
                      ByVal sender As System.Object,
                      ByVal e As System.EventArgs) Handles MODB005.Click


        WriteTemp()

        Me.Hide()

        'Cad application, document, editor

        Dim oEditor As Editor
        oEditor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor


        'variabes

        Dim objId As Long

        Dim oSelection As New PsSelection

        Dim nSelectObject As Long
        Dim i As Integer

        Dim oPsObjectProperties As New Bentley.ProStructures.Property.PsObjectProperties
        Dim oPsEditModification As New PsEditModification
        Dim oPsDisplayClassManager As New PsDisplayClassManager

        Dim oSelHide As New PsSelection


        'user input

        Dim dDurchmesser As Double
        If BoZuDurchmV.Text = "" Then
            dDurchmesser = 0
        Else
            If IsNumeric(BoZuDurchmV.Text) = True Then
                dDurchmesser = BoZuDurchmV.Text
            Else
                dDurchmesser = 0
            End If
        End If

        Dim dMaxbereich As Double
        If BoZuBereichMax.Text = "" Then
            dMaxbereich = 0
        Else
            If IsNumeric(BoZuBereichMax.Text) = True Then
                dMaxbereich = BoZuBereichMax.Text
            Else
                dMaxbereich = 0
            End If
        End If

        Dim dMinbereich As Double
        If BoZuBereichMin.Text = "" Then
            dMinbereich = 0
        Else
            If IsNumeric(BoZuBereichMin.Text) = True Then
                dMinbereich = BoZuBereichMin.Text
            Else
                dMinbereich = 0
            End If
        End If

        ' Same strict min < max rule as in the search handler; a failing range closes the form
        ' before anything is deleted.
        If MODR003.Checked = True Then
            If dMinbereich = dMaxbereich Then
                MsgBox(MODL005.Text)
                Me.Close()
                Exit Sub
            End If
            If dMinbereich > dMaxbereich Then
                MsgBox(MODL005.Text)
                Me.Close()
                Exit Sub
            End If
        End If

        Dim dAchsenabs As Double
        If BoZuAchseV.Text = "" Then
            dAchsenabs = 0
        Else
            If IsNumeric(BoZuAchseV.Text) = True Then
                dAchsenabs = BoZuAchseV.Text
            Else
                dAchsenabs = 0
                Utils.oPsMsg(MODL004.Text & vbCrLf)
                Exit Sub
            End If
        End If

        'select of the objects

        oSelection.SetSelectionFilter(SelectionFilter.Beams + SelectionFilter.Plates)

        nSelectObject = oSelection.SelectObjects(MODL003.Text)

        Dim oPsApplication As New PsApplication

        ' The fallback to select-all follows the same global setting, so an empty pick can remove
        ' holes from every beam and plate.
        If nSelectObject = 0 Then
            If oPsApplication.GlobalSettings.EnableReturnForAll = True Then
                nSelectObject = oSelection.SelectAllObjects()
            Else
                oEditor.WriteMessage(vbCrLf & MODL004.Text & vbCrLf)
                Exit Sub
            End If
        End If
        If nSelectObject > 0 Then
            For i = 0 To (oSelection.ObjectCount - 1)
                objId = oSelection.SelectedObject(i)
                oPsObjectProperties.readFrom(objId)

                oPsEditModification.SetObjectId(objId)

                ' Objects without hole fields are skipped and are not written back.
                If oPsEditModification.HoleFieldCount > 0 Then
                    Dim oPsHoleField As New Bentley.ProStructures.Modification.ObjectData.PsHoleField
                    Dim oPsDrillBasic As New PsDrillBasic
                    Dim j As Integer
                    ' Fields are visited from the highest number down; if deleting a field
                    ' renumbers those after it, the numbers still to be visited stay valid.
                    For j = (oPsEditModification.HoleFieldCount - 1) To 0 Step -1

                        ' The handle is taken for this number before its own field is tested, and
                        ' the DrillBasic read below belongs to that same field.
                        Dim HoleObjecID As Long = oPsEditModification.GetHoleFieldHandleFromNumber(j)

                        oPsHoleField = oPsEditModification.HoleField(HoleObjecID)

                        oPsDrillBasic = oPsHoleField.DrillBasic
                        If BoFiBohrung.Checked = True Then
                            If oPsDrillBasic.CounterSunkSecond > 0 Then
                            ElseIf oPsDrillBasic.CounterSunkSecond < 0 Then
                            ElseIf oPsDrillBasic.MaximalLength > 0 Then
                            ElseIf oPsDrillBasic.AxisDistance > 0 Then
                            ElseIf oPsDrillBasic.ThreadedHole = True Then
                            Else
                                If MODR001.Checked = True Or MODR004.Checked = True Then
                                    ' Deletion is by handle, not by number.
                                    oPsEditModification.DeleteHoleField(HoleObjecID)
                                ElseIf MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                End If
                            End If
                        End If

                        If BoFiSenk.Checked = True Then
                            If oPsDrillBasic.CounterSunkSecond > 0 Then
                                If MODR001.Checked = True Or MODR004.Checked = True Then
                                    ' The diameter and range tests below are a separate If chain,
                                    ' evaluated after this one.
                                    oPsEditModification.DeleteHoleField(HoleObjecID)
                                End If
                                If MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                End If
                            End If
                        End If
                        If BoFiStufe.Checked = True Then
                            If oPsDrillBasic.CounterSunkSecond < 0 Then
                                If MODR001.Checked = True Or MODR004.Checked = True Then
                                    oPsEditModification.DeleteHoleField(HoleObjecID)
                                End If
                                If MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                End If
                            End If
                        End If

                        If BoFiSack.Checked = True Then
                            ' A positive MaximalLength marks this kind, with MODR004 comparing
                            ' MaximalLength as in the search handler.
                            If oPsDrillBasic.MaximalLength > 0 Then
                                If MODR001.Checked = True Then
                                    oPsEditModification.DeleteHoleField(HoleObjecID)
                                ElseIf MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                ElseIf MODR004.Checked = True Then
                                    If oPsDrillBasic.MaximalLength = dAchsenabs Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                End If
                            End If
                        End If

                        If BoFiGewinde.Checked = True Then
                            If oPsDrillBasic.CounterSunkSecond > 0 Then
                            ElseIf oPsDrillBasic.CounterSunkSecond < 0 Then
                            ElseIf oPsDrillBasic.MaximalLength > 0 Then
                            ElseIf oPsDrillBasic.AxisDistance > 0 Then
                            ElseIf oPsDrillBasic.ThreadedHole = True Then
                                If MODR001.Checked = True Or MODR004.Checked = True Then
                                    oPsEditModification.DeleteHoleField(HoleObjecID)
                                ElseIf MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                End If
                            End If
                        End If

                        If BoFiLang.Checked = True Then
                            ' A positive AxisDistance marks this kind, with MODR004 comparing
                            ' AxisDistance as in the search handler.
                            If oPsDrillBasic.AxisDistance > 0 Then
                                If MODR001.Checked = True Then
                                    oPsEditModification.DeleteHoleField(HoleObjecID)
                                ElseIf MODR002.Checked = True Then
                                    If oPsDrillBasic.Diameter = dDurchmesser Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                ElseIf MODR003.Checked = True Then
                                    If dMinbereich <= oPsDrillBasic.Diameter And oPsDrillBasic.Diameter <= dMaxbereich Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                ElseIf MODR004.Checked = True Then
                                    If oPsDrillBasic.AxisDistance = dAchsenabs Then
                                        oPsEditModification.DeleteHoleField(HoleObjecID)
                                    End If
                                End If
                            End If
                        End If
                    Next j
                    ' Writes the edited object back once, after its last field; it runs whenever
                    ' the object had hole fields, even if none was deleted.
                    oPsObjectProperties.UpdateObjectData(objId)
                End If

            Next i
        End If

        ' Reached after the last object, or directly when no objects were selected.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Adjusts the form to the chosen MODC001 entry: which of BoErTiefeV, BoErWinkelV and their
    ''' labels are shown, the caption of MODB006, and whether MODR005 and MODR006 are enabled.
    ''' BoSuchen_Click and BoEntfernen_Click do not read these controls.
    ''' </summary>
    Private Sub BoErAuswahl_SelectedIndexChanged(
                                                 ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) Handles MODC001.SelectedIndexChanged
        ' Entries 0 to 5 re-enable MODR005 and MODR006 and restore the MODG003 caption, undoing
        ' what entries 6 and 7 set; an index outside 0 to 7, such as -1 when nothing is selected,
        ' changes nothing.
        If MODC001.SelectedIndex = 0 Then
            MODR005.Enabled = True
            MODR006.Enabled = True
            MODB006.Text = MODG003.Text
            MODL002.Hide()
            BoErTiefeV.Hide()
            MODL001.Hide()
            BoErWinkelV.Hide()
        ElseIf MODC001.SelectedIndex = 1 Then
            ' Entry 1 shows both value boxes with the MODL014 and MODL015 labels.
            MODR005.Enabled = True
            MODR006.Enabled = True
            MODB006.Text = MODG003.Text
            MODL002.Text = MODL014.Text
            MODL002.Show()
            BoErTiefeV.Show()
            MODL001.Show()
            MODL001.Text = MODL015.Text
            BoErWinkelV.Show()
        ElseIf MODC001.SelectedIndex = 2 Then
            MODR005.Enabled = True
            MODR006.Enabled = True
            MODB006.Text = MODG003.Text
            MODL002.Text = MODL014.Text
            MODL002.Show()
            BoErTiefeV.Show()
            MODL001.Show()
            ' Entry 2 differs from entry 1 only in taking the second label from MODR002's caption.
            MODL001.Text = MODR002.Text
            BoErWinkelV.Show()
        ElseIf MODC001.SelectedIndex = 3 Then
            MODR005.Enabled = True
            MODR006.Enabled = True
            MODB006.Text = MODG003.Text
            MODL002.Text = MODL014.Text
            MODL002.Show()
            BoErTiefeV.Show()
            ' Entry 3 keeps only BoErTiefeV and its label; Hide and Visible = False have the same
            ' effect.
            MODL001.Hide()
            MODL001.Visible = False
            BoErWinkelV.Hide()
            BoErWinkelV.Visible = False
        ElseIf MODC001.SelectedIndex = 4 Then
            MODR005.Enabled = True
            MODR006.Enabled = True
            ' Entry 4 hides both value boxes, as entry 0 does.
            MODB006.Text = MODG003.Text
            MODL002.Hide()
            BoErTiefeV.Hide()
            MODL001.Hide()
            BoErWinkelV.Hide()
        ElseIf MODC001.SelectedIndex = 5 Then
            MODR005.Enabled = True
            MODR006.Enabled = True
            MODB006.Text = MODG003.Text
            ' Entry 5 shows BoErTiefeV with the MODL016 label.
            MODL002.Text = MODL016.Text
            MODL002.Show()
            BoErTiefeV.Show()
            MODL001.Show()
            ' Show followed by Visible = False leaves MODL001 hidden, so only MODL002 and
            ' BoErTiefeV are visible.
            MODL001.Visible = False
            BoErWinkelV.Visible = False
        ElseIf MODC001.SelectedIndex = 6 Then
            ' Checking BoFiLang raises BoFiLang_CheckedChanged, which relabels the group and
            ' enables MODR004; the check stays set when another entry is chosen later.
            BoFiLang.Checked = True
            MODB006.Text = MODL017.Text
            MODR005.Enabled = False
            MODR006.Enabled = False
            MODL002.Hide()
            BoErTiefeV.Hide()
            MODL001.Hide()
            BoErWinkelV.Hide()
        ElseIf MODC001.SelectedIndex = 7 Then
            ' Entry 7 only changes the caption and disables MODR005 and MODR006; unlike entry 6 it
            ' checks no hole kind.
            MODB006.Text = MODL018.Text
            MODR005.Enabled = False
            MODR006.Enabled = False
            MODL002.Hide()
            BoErTiefeV.Hide()
            MODL001.Hide()
            BoErWinkelV.Hide()
        End If

    End Sub


End Class
End Namespace
