' Builds and opens the group display window: it loads control captions and combo box items from
' the resource file, then restores control states and the window position from two temp files. It
' asks the user to select objects and keeps only the main parts of groups that carry a position
' number. Those main parts are sorted, one position number string is kept per distinct numeric
' value, and the first group is written into the form. Its parts go to the display class manager,
' and the selections and lists are handed to the form. Two commands, one German-named and one
' English-named, run the same Farbe_von_Layer routine.
Option Explicit On
Imports Bentley.ProStructures
Imports Bentley.ProStructures.Assignment
Imports Bentley.ProStructures.Modeling
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.Data
Imports Bentley.ProStructures.Library
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput

Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication
    'Alle Funktionen für die Baugruppenanzeige
    Sub Baugruppenanzeige()
        Dim mAeditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Dim mAdocument As Document = Application.DocumentManager.MdiActiveDocument
        Dim mGrdForm As New GRDH001
        ' GRD_check stays "0" during the whole setup. It is set to "1" only after every selection
        ' and list has been handed to the form at the end of this method.
        mGrdForm.GRD_check.Text = "0"
        ' Collects the direct children of the form and of GRDG001, GRDG003 and GRDG002 into one
        ' flat list, so both file passes below can match controls by name in a single loop.
        ' Controls nested any deeper are not in the list and get neither captions nor restored
        ' state.
        Dim alControl As New ArrayList
        For Each mPsCont As Control In mGrdForm.Controls
            alControl.Add(mPsCont)
        Next
        For Each mPsCont As Control In mGrdForm.GRDG001.Controls
            alControl.Add(mPsCont)
        Next
        For Each mPsCont As Control In mGrdForm.GRDG003.Controls
            alControl.Add(mPsCont)
        Next
        For Each mPsCont As Control In mGrdForm.GRDG002.Controls
            alControl.Add(mPsCont)
        Next
        Dim mLineNr As Long
        ' Captions come from resource file lines whose first three characters are "GRD". The first
        ' seven characters are the name looked up, and up to 299 characters after the first "="
        ' are the value. For example, "GRDL001=Name" cuts "=Name" out of the line, drops the "="
        ' and yields "Name".
        If System.IO.File.Exists(PSTResourceFile()) Then
            mLineNr = 0
            Dim iLine() As String
            iLine = System.IO.File.ReadAllLines(PSTResourceFile, System.Text.Encoding.Default)
            ' An empty file gives UBound of -1, so the loop body never runs.
            Do While mLineNr <= UBound(iLine)
                If Left(iLine(mLineNr), 3) = "GRD" Then
                    If mGrdForm.Name = Left(iLine(mLineNr), 7) Then
                        mGrdForm.Text = Right(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300), Len(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300)) - 1)
                    End If
                    ' GetType Is compares exact types, so a control whose type derives from one of
                    ' these is not matched by any branch.
                    For Each mControlStart As Control In alControl
                        If mControlStart.GetType Is GetType(Label) Then
                            If mControlStart.Name = Left(iLine(mLineNr), 7) Then
                                mControlStart.Text = Right(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300), Len(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300)) - 1)
                            End If
                        ElseIf mControlStart.GetType Is GetType(Button) Then
                            If mControlStart.Name = Left(iLine(mLineNr), 7) Then
                                mControlStart.Text = Right(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300), Len(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300)) - 1)
                            End If
                        ElseIf mControlStart.GetType Is GetType(TabPage) Then
                            If mControlStart.Name = Left(iLine(mLineNr), 7) Then
                                mControlStart.Text = Right(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300), Len(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300)) - 1)
                            End If
                        ElseIf mControlStart.GetType Is GetType(CheckBox) Then
                            If mControlStart.Name = Left(iLine(mLineNr), 7) Then
                                mControlStart.Text = Right(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300), Len(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300)) - 1)
                            End If
                        ElseIf mControlStart.GetType Is GetType(RadioButton) Then
                            If mControlStart.Name = Left(iLine(mLineNr), 7) Then
                                mControlStart.Text = Right(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300), Len(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300)) - 1)
                            End If
                        ElseIf mControlStart.GetType Is GetType(GroupBox) Then
                            If mControlStart.Name = Left(iLine(mLineNr), 7) Then
                                mControlStart.Text = Right(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300), Len(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300)) - 1)
                            End If


                        ElseIf mControlStart.GetType Is GetType(ComboBox) Then
                            ' A combo box gets no caption. Instead, each matching line adds one
                            ' item, so several lines with the same seven-character name build the
                            ' item list in file order.
                            If mControlStart.Name = Left(iLine(mLineNr), 7) Then
                                Dim cmb1 As ComboBox = mControlStart
                                cmb1.Items.Add(Right(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300), Len(Mid(iLine(mLineNr), InStr(iLine(mLineNr), "="), 300)) - 1))
                            End If
                        End If

                    Next
                End If

                mLineNr = mLineNr + 1

            Loop
        End If

        ' Control state is restored only after the resource pass, because a saved combo box index
        ' refers to items that pass added. Run earlier, any index above -1 would be out of range.
        Dim mStateFile As String
        Dim mLine() As String

        mStateFile = PSTTempPath() & "\PST_Groupdisplay.tmp"

        If System.IO.File.Exists(mStateFile) Then

            ' mLineNr is reused from the resource pass and must be reset here.
            mLineNr = 0
            mLine = System.IO.File.ReadAllLines(mStateFile, System.Text.Encoding.Default)
            Do While mLineNr <= UBound(mLine)
                ' Each state line is checked against every control, using the control name plus a
                ' suffix as the key: "ena" for any control, "che" for check and radio buttons,
                ' "ind" for combo boxes and tab controls, and "txt" for text boxes.
                For Each mControlStart As Control In alControl
                    ' The key is the text before the first "=", found by cutting the "=value" part
                    ' (at most 100 characters) off the end. The value after "=" is read from a
                    ' 10-character window, so only 9 characters come through; a text box takes
                    ' the whole line after "=". For example, "GRDC001che=True" gives the key
                    ' "GRDC001che" and the value "True".
                    If mControlStart.Name & "ena" = Left(mLine(mLineNr), Len(mLine(mLineNr)) - Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 100))) Then
                        ' Only the exact, case-sensitive text "True" enables the control. Any
                        ' other value, including "true", disables it.
                        If Right(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10), Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10)) - 1) = "True" Then
                            mControlStart.Enabled = True
                        Else
                            mControlStart.Enabled = False
                        End If
                    End If
                    If mControlStart.GetType Is GetType(CheckBox) Then
                        If mControlStart.Name & "che" = Left(mLine(mLineNr), Len(mLine(mLineNr)) - Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 100))) Then
                            Dim mCheck As CheckBox = mControlStart
                            ' Visual Basic's implicit conversion turns the string into a Boolean.
                            ' It accepts "True" or "False" in any case and throws
                            ' InvalidCastException for other text.
                            mCheck.Checked = Right(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10), Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10)) - 1)
                        End If
                    ElseIf mControlStart.GetType Is GetType(RadioButton) Then
                        If mControlStart.Name & "che" = Left(mLine(mLineNr), Len(mLine(mLineNr)) - Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 100))) Then
                            Dim mCheck As RadioButton = mControlStart
                            mCheck.Checked = Right(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10), Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10)) - 1)
                        End If
                    ElseIf mControlStart.GetType Is GetType(ComboBox) Then
                        If mControlStart.Name & "ind" = Left(mLine(mLineNr), Len(mLine(mLineNr)) - Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 100))) Then
                            Dim mCheck As ComboBox = mControlStart

                            ' The string is converted to an Integer index. A value outside the
                            ' items loaded from the resource file makes the SelectedIndex setter
                            ' throw ArgumentOutOfRangeException.
                            mCheck.SelectedIndex = Right(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10), Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10)) - 1)
                        End If
                    ElseIf mControlStart.GetType Is GetType(TextBox) Then
                        ' For text boxes neither Mid call has a length limit. The key is
                        ' everything before the first "=", and the text keeps everything after it,
                        ' even beyond 9 characters.
                        If mControlStart.Name & "txt" = Left(mLine(mLineNr), Len(mLine(mLineNr)) - Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "=")))) Then
                            mControlStart.Text = Right(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "=")), Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="))) - 1)
                        End If
                    ElseIf mControlStart.GetType Is GetType(TabControl) Then
                        If mControlStart.Name & "ind" = Left(mLine(mLineNr), Len(mLine(mLineNr)) - Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 100))) Then
                            Dim mCheck As TabControl = mControlStart
                            mCheck.SelectedIndex = Right(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10), Len(Mid(mLine(mLineNr), InStr(mLine(mLineNr), "="), 10)) - 1)
                        End If
                    End If


                Next


                mLineNr = mLineNr + 1

            Loop

        End If
        'Fensterposition aus Files
        Dim mWndPosfile As String
        mWndPosfile = PSTTempPath() & "\PST_Groupdisplay_WndCfg.tmp"
        Dim tLine() As String
        Dim mWndpx As Long
        Dim mWndpy As Long
        ' The default position centres the form in the primary screen's working area. For a 1920
        ' pixel wide area and a 600 pixel wide form, mWndpx is 960 - 300 = 660. The Double results
        ' are rounded when stored into the Long variables.
        mWndpx = ((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width) / 2) - (mGrdForm.Width / 2)
        mWndpy = ((System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height) / 2) - (mGrdForm.Height / 2)
        If System.IO.File.Exists(mWndPosfile) Then
            tLine = System.IO.File.ReadAllLines(mWndPosfile, System.Text.Encoding.Default)
            ' A saved position replaces the centred one. The first line is the left edge and the
            ' second the top edge, both converted from text, so the file must hold at least two
            ' lines.
            mWndpx = tLine(0)
            mWndpy = tLine(1)
        End If


        'Auswahl der Objekte
        Dim mSelectionAll As New PsSelection
        Dim mSelection As New PsSelection
        Dim sSelection As New PsSelection
        Dim asSelection As New PsSelection
        Dim oPsPartGroupProps As New PsObjectProperties
        Dim oPsGroup As New PsObjectGroup
        Dim oPsGroupProps As New PsGroupProperties
        Dim oPsMainGroupProps As New PsObjectProperties ' Daten des Hauptteils
        Dim msp As Long
        Dim lCount As Integer
        Dim lLastIndex As Integer
        Dim alGroupPosNum As New ArrayList
        Dim alGroupCurrent As New ArrayList
        Dim alMainPartID As New ArrayList

        Dim lGroupCount As Long
        Dim lGroupCurrent As Long

        Dim msgdspmng As New PsDisplayClassManager ' fürs ausblenden der Zuschnite

        Dim sCselection As New PsSelection
        lLastIndex = -1
        mSelectionAll.SetSelectionFilter(0)
        ' msp first holds the number of objects returned by SelectObjects. From the loop below on,
        ' it is reused for single object ids.
        msp = mSelectionAll.SelectObjects(GetPSTResources.Selection)
        Dim AsApp As New PsApplication
        ' If nothing is selected, every object is selected when the EnableReturnForAll setting is
        ' on. Otherwise the method cancels with a message before anything is shown.
        If msp = 0 Then
            If AsApp.GlobalSettings.EnableReturnForAll Then
                msp = mSelectionAll.SelectAllObjects()
            Else
                mAeditor.WriteMessage(vbCrLf & GetPSTResources.Cancel & vbCrLf)
                Exit Sub
            End If

        End If
        'Anzahl der Groups
        If msp > 0 Then

            ' Only main parts of a group with a non-empty Posnum are collected. Ungrouped objects
            ' go to sSelection. Other group members are skipped. lLastIndex starts at -1, so it ends
            ' as the last index of mSelection.
            For lCount = 0 To mSelectionAll.ObjectCount - 1
                msp = mSelectionAll.SelectedObject(lCount)
                oPsPartGroupProps.readFrom(msp)
                oPsGroup.GetGroupFrom(msp)
                oPsGroupProps.readFrom(msp)
                If oPsGroup.PartCount > 0 Then
                    If oPsGroup.IsMainPart(msp) Then
                        If oPsGroupProps.Posnum <> "" Then
                            mSelection.AddObject(msp)
                            lLastIndex = lLastIndex + 1
                        End If

                    End If
                Else
                    'in der if Schleife kommen die Bolzen/Schrauben 
                    sSelection.AddObject(msp)

                End If
            Next
        End If
        Dim mPsdGroups() As PsdGroupData
        ' A value of -1 here means no selected object was a main part with a position number, so
        ' the method stops with the NoPosGroup message.
        If lLastIndex > -1 Then

            Dim PartSelection As New PsSelection
            Dim PosnumValue As Double
            ' The array gets one slot per main part in mSelection. Each slot stores the main
            ' part's id as a string and the numeric value of its position number.
            ReDim mPsdGroups(lLastIndex)
            Dim itemp As Long
            For itemp = 0 To mSelection.ObjectCount - 1
                msp = mSelection.SelectedObject(itemp)
                oPsGroupProps.readFrom(msp)
                If oPsGroupProps.Posnum <> "" Then
                    mPsdGroups(itemp) = New PsdGroupData
                    ' This id string is the key later used to find the main part again in
                    ' mSelection and in alMainPartID.
                    mPsdGroups(itemp).mMainPartHandle = msp.ToString
                    oPsGroup.GetGroupFrom(msp)
                    oPsGroupProps.readFrom(msp)
                    ' A position number may carry a prefix ending in "}". Only the text after the
                    ' first "}" is used. For example, "{A}12" becomes 12. Val reads the leading
                    ' digits, so "12a" becomes 12 as well.
                    If oPsGroupProps.Posnum.Contains("}") Then
                        PosnumValue = Val(Right(Mid(oPsGroupProps.Posnum, InStr(oPsGroupProps.Posnum, "}"), 100), Len(Mid(oPsGroupProps.Posnum, InStr(oPsGroupProps.Posnum, "}"), 100)) - 1))
                    Else
                        PosnumValue = Val(oPsGroupProps.Posnum)
                    End If
                    mPsdGroups(itemp).mGroupPosnum = PosnumValue
                    PartSelection.AddObject(msp)
                End If
            Next

            ' Array.Sort uses PsdGroupData's own comparison. The pass below treats entries with
            ' equal mGroupPosnum as one run, so it relies on such entries lying next to each other
            ' after sorting.
            Array.Sort(mPsdGroups)

            Dim oneGroup As Double
            Dim oneMainPart As String
            ' The first sorted entry seeds the current run. With a single entry, the loop ends
            ' with that run still open.
            oneGroup = mPsdGroups(0).mGroupPosnum
            oneMainPart = mPsdGroups(0).mMainPartHandle

            ' Walks the sorted entries and adds every id to alMainPartID in sorted order. Within a
            ' run of equal values, oneMainPart ends as the run's last id. When the value changes,
            ' that part's Posnum string is added to alGroupPosNum and a new run begins. For values
            ' 5, 5, 12, alMainPartID gets three ids, and the change at the third entry adds the
            ' Posnum of the second 5.
            For itemp = 0 To UBound(mPsdGroups)
                alMainPartID.Add(mPsdGroups(itemp).mMainPartHandle)
                If mPsdGroups(itemp).mGroupPosnum = oneGroup Then
                    oneMainPart = mPsdGroups(itemp).mMainPartHandle
                Else

                    For iCurrentGroup As Integer = 0 To mSelection.ObjectCount - 1
                        msp = mSelection.SelectedObject(iCurrentGroup)
                        If msp.ToString = oneMainPart Then
                            oPsGroup.GetGroupFrom(msp)
                            oPsGroupProps.readFrom(msp)
                            alGroupPosNum.Add(oPsGroupProps.Posnum)
                        End If

                    Next
                    oneGroup = mPsdGroups(itemp).mGroupPosnum
                    oneMainPart = mPsdGroups(itemp).mMainPartHandle
                End If
            Next

            ' Closes the last run, which the loop never reaches on a value change. For 5, 5, 12
            ' this adds the Posnum of the 12 part. alGroupPosNum thus holds one string per
            ' distinct numeric value, so "{A}12" and "12" count as one group.
            For iCurrentGroup As Integer = 0 To mSelection.ObjectCount - 1
                msp = mSelection.SelectedObject(iCurrentGroup)
                If msp.ToString = oneMainPart Then
                    oPsGroup.GetGroupFrom(msp)
                    oPsGroupProps.readFrom(msp)
                    alGroupPosNum.Add(oPsGroupProps.Posnum)
                    msp = oPsGroup.getMainPart
                    oPsMainGroupProps.readFrom(msp)
                End If

            Next
        Else
            mAeditor.WriteMessage(vbCrLf & GetPSTResources.NoPosGroup & vbCrLf)
            Exit Sub
        End If

        ' With GRDR001 checked, whose state may come from the state file, each main part counts as
        ' its own group and only the first id in sorted order is shown. Otherwise groups are
        ' counted by distinct position number, and every main part whose Posnum matches the first
        ' entry is shown.
        If mGrdForm.GRDR001.Checked Then
            lGroupCount = mSelection.ObjectCount
            For lGroupCurrent = 0 To mSelection.ObjectCount - 1
                msp = mSelection.SelectedObject(CType(lGroupCurrent, Integer))
                oPsPartGroupProps.readFrom(msp)
                ' The loop visits all of mSelection, but only the part matching the first sorted
                ' id fills the fields.
                If msp.ToString = alMainPartID(0) Then
                    oPsGroup.GetGroupFrom(msp)
                    oPsGroupProps.readFrom(msp)
                    mGrdForm.GRD_Name.Text = oPsGroupProps.Name
                    mGrdForm.GRD_Note1.Text = oPsGroupProps.Note1
                    mGrdForm.GRD_Note2.Text = oPsGroupProps.Note2
                    mGrdForm.GRD_PosNum.Text = oPsGroupProps.Posnum
                    mGrdForm.GRD_ShipNum.Text = oPsGroupProps.Sendnum
                    mGrdForm.GRD_OrigPosNum.Text = oPsGroupProps.OrigPosnum
                    mGrdForm.GRD_ItemNum.Text = oPsGroupProps.Article
                    ' The "#" format rounds to whole numbers and yields an empty string for zero,
                    ' so a zero dimension shows as a blank between the " x " separators.
                    mGrdForm.GRD_Dim.Text = oPsGroupProps.Length.ToString("#") & " x " & oPsGroupProps.Width.ToString("#") & " x " & oPsGroupProps.Height.ToString("#")
                    mGrdForm.GRD_Weight.Text = oPsGroupProps.Weight.ToString("#")
                    mGrdForm.GRD_TotalCount.Text = oPsGroupProps.TotalCount
                    ' All parts of the group are added to sCselection, which goes to
                    ' HideExcludeParts after both branches.
                    asSelection = oPsGroup.getAllParts(msp)
                    mGrdForm.GRD_PartCount.Text = asSelection.ObjectCount
                    Dim itemp As Integer
                    For itemp = 0 To asSelection.ObjectCount - 1
                        msp = asSelection.SelectedObject(itemp)
                        sCselection.AddObject(msp)
                    Next
                End If

            Next
        Else
            lGroupCount = alGroupPosNum.Count
            For lGroupCurrent = 0 To mSelection.ObjectCount - 1
                msp = mSelection.SelectedObject(CType(lGroupCurrent, Integer))
                oPsPartGroupProps.readFrom(msp)
                oPsGroup.GetGroupFrom(msp)
                oPsGroupProps.readFrom(msp)

                ' Posnum strings are compared exactly, not by numeric value. A main part in the
                ' same numeric group but written differently, such as "12" against "{A}12", is not
                ' shown. When several parts match, the fields end up showing the last one, while
                ' the parts of all of them are collected.
                If oPsGroupProps.Posnum = alGroupPosNum.Item(0) Then
                    alGroupCurrent.Add(msp.ToString)
                    mGrdForm.GRD_Name.Text = oPsGroupProps.Name
                    mGrdForm.GRD_Note1.Text = oPsGroupProps.Note1
                    mGrdForm.GRD_Note2.Text = oPsGroupProps.Note2
                    mGrdForm.GRD_PosNum.Text = oPsGroupProps.Posnum
                    mGrdForm.GRD_ShipNum.Text = oPsGroupProps.Sendnum
                    mGrdForm.GRD_OrigPosNum.Text = oPsGroupProps.OrigPosnum
                    mGrdForm.GRD_ItemNum.Text = oPsGroupProps.Article
                    mGrdForm.GRD_Dim.Text = oPsGroupProps.Length.ToString("#") & " x " & oPsGroupProps.Width.ToString("#") & " x " & oPsGroupProps.Height.ToString("#")
                    mGrdForm.GRD_Weight.Text = oPsGroupProps.Weight.ToString("#")
                    mGrdForm.GRD_TotalCount.Text = oPsGroupProps.TotalCount
                    asSelection = Nothing
                    asSelection = oPsGroup.getAllParts(msp)
                    mGrdForm.GRD_PartCount.Text = asSelection.ObjectCount
                    Dim itemp As Integer
                    For itemp = 0 To asSelection.ObjectCount - 1
                        msp = asSelection.SelectedObject(itemp)
                        sCselection.AddObject(msp)
                    Next
                End If

            Next
        End If

        ' Applied to the parts of the shown group or groups collected above, after the form fields
        ' are filled.
        msgdspmng.HideExcludeParts(sCselection, False)

        ' GRDL014 and GRDL015 are hidden because they only carry captions from the resource file,
        ' which are copied into GRDB002 further down.
        mGrdForm.GRD_check.Visible = False
        mGrdForm.GRDL014.Visible = False
        mGrdForm.GRDL015.Visible = False

        ' The stored or centred position is applied only after Show.
        mGrdForm.Show()
        mGrdForm.Top = mWndpy
        mGrdForm.Left = mWndpx

        mGrdForm.GRDB001.Enabled = False
        mGrdForm.GRD_PosNum.Enabled = False
        ' GRD_ID starts at 1 for the first group shown. The selections and lists below are
        ' assigned by reference to the form's members.
        mGrdForm.GRD_ID.Text = 1
        mGrdForm.SelectionAll = mSelectionAll
        mGrdForm.mSelection = mSelection
        mGrdForm.sSelection = sSelection
        mGrdForm.GroupPosNumList = alGroupPosNum
        mGrdForm.GroupsCurrent = alGroupCurrent
        mGrdForm.MainPartIDList = alMainPartID
        ' GroupCount matches the chosen mode: the number of main parts with GRDR001 checked, and
        ' the number of distinct position numbers otherwise.
        mGrdForm.GroupCount.Text = lGroupCount
        mGrdForm.GRD_check.Text = "1"
        ' A single group to step through uses the GRDL014 text. Several use the GRDL015 text.
        If lGroupCount = 1 Then
            mGrdForm.GRDB002.Text = mGrdForm.GRDL014.Text
        Else
            mGrdForm.GRDB002.Text = mGrdForm.GRDL015.Text
        End If
        mGrdForm.GRDB002.Focus()
        ' Turning AutoSize on fits the form to its controls. Then 10 pixels are added to the
        ' height and width before AutoSize is switched off again.
        mGrdForm.AutoSize = True

        mGrdForm.Height = mGrdForm.Height + 10
        mGrdForm.Width = mGrdForm.Width + 10
        mGrdForm.AutoSize = False

        mGrdForm.BringToFront()

    End Sub 'Baugruppenanzeige


    ''' <summary>
    ''' Both command names, one German and one English, run the same Farbe_von_Layer routine, so any
    ''' change there affects both.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Farbe_von_Layer")>
    Public Sub PSW_Farbe_von_Layer()
        Farbe_von_Layer()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Color_From_Layer")>
    Public Sub PST_Color_From_Layer()
        Farbe_von_Layer()
    End Sub

End Class
End Namespace
