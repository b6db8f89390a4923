' Steps through the assembly groups found among the parts in mSelection one at a time, hiding the
' group shown before and showing the next one with its group properties copied into the text
' fields. GRD_ID holds the 1-based position of the shown group and GroupCount the number of
' positions. Groups are found by position number through GroupPosNumList when GRDR002 is checked,
' otherwise by main part ID through MainPartIDList. GRD_Load only creates empty lists, so
' mSelection, SelectionAll and both lists must be filled before any handler runs. GRD_change_Click
' writes edited fields back to the shown group.
Imports System.IO
Imports Bentley.ProStructures.Assignment
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Modeling
Imports Bentley.ProStructures.Property
Namespace ProSteelTools
Public Class GRDH001
    ''' <summary>
    ''' Asks a new PsApplication for its global temp folder on each call; both temp files written in
    ''' GRD_Next_Click are built from this path plus a fixed file name.
    ''' </summary>
    Public Function PSTempPath() As String
        Dim _PSApp As New PsApplication
        PSTempPath = _PSApp.GlobalSettings.TempPath(True)
    End Function
    ''' <summary>
    ''' Parts handed to HideExcludeParts when the dialog closes; GRD_Load does not create it, so it
    ''' must be assigned before either closing path runs.
    ''' </summary>
    Public SelectionAll As PsSelection
    ''' <summary>
    ''' Parts scanned by every handler to find group members; handlers declare a local of the same
    ''' name for group part lists, so only Me.mSelection refers to this field.
    ''' </summary>
    Public mSelection As PsSelection
    Public sSelection As PsSelection
    ''' <summary>
    ''' Position numbers indexed by GRD_ID minus one; in GRD_GroupPosAll_CheckedChanged the last
    ''' entry equal to GRD_PosNum decides GRD_ID.
    ''' </summary>
    Public GroupPosNumList As ArrayList
    ''' <summary>
    ''' Main part IDs, also indexed by GRD_ID minus one, compared with each selected part's ID to
    ''' pick the group to hide or show.
    ''' </summary>
    Public MainPartIDList As ArrayList
    ''' <summary>
    ''' IDs of the selected parts whose group is shown in position-number mode;
    ''' GRD_GroupPosSingle_CheckedChanged hides exactly these groups when switching modes.
    ''' </summary>
    Public GroupsCurrent As ArrayList
    ''' <summary>
    ''' Closes without moving on, first showing invisible parts again and then passing the stored
    ''' selection to HideExcludeParts, the same sequence used when the last group is passed.
    ''' </summary>
    Private Sub GRD_Escape_Click(sender As Object, e As EventArgs) Handles GRDB003.Click
        Dim oPSDispManager As New PsDisplayClassManager
        Dim SelectionAll As New PsSelection
        oPSDispManager.ShowInvisibleParts()
        ' The local copy receives the field, so the call below acts on the stored selection and
        ' not on the empty one just created.
        SelectionAll = Me.SelectionAll
        oPSDispManager.HideExcludeParts(SelectionAll, False)

        PsDrawingProperties.DisplayLock()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the dialog state, then either closes (when GRD_ID already equals GroupCount) or hides
    ''' the current group, shows the group at the next position and increments GRD_ID.
    ''' </summary>
    Private Sub GRD_Next_Click(sender As Object, e As EventArgs) Handles GRDB002.Click
        Dim checkString = ""
        ' The file is rewritten in full on every click, so it holds only the state at the latest
        ' click.
        Dim TempFile As String = PSTempPath() & "\PST_Groupdisplay.tmp"
        Dim GRDControls As New ArrayList
        ' Only top-level controls and the direct children of the three named containers are
        ' collected; controls nested deeper are not saved.
        For Each c As Control In Me.Controls
            GRDControls.Add(c)
        Next
        For Each g As Control In GRDG001.Controls
            GRDControls.Add(g)
        Next
        For Each g As Control In GRDG003.Controls
            GRDControls.Add(g)
        Next
        For Each g As Control In GRDG002.Controls
            GRDControls.Add(g)
        Next

        ' Each control gives one line "NameEna=..." plus, for the listed types, a value line; an
        ' enabled, checked CheckBox named X writes "Xena=True" and "Xche=True". GetType Is
        ' compares exact types, so subclasses of these controls only get the enabled line.
        For Each c As Control In GRDControls
            checkString += c.Name & "ena=" & c.Enabled & vbNewLine
            'each type of control needs to be handled individually 
            If c.GetType() Is GetType(CheckBox) Then
                Dim cb As CheckBox = c
                checkString += cb.Name & "che=" & cb.Checked & vbNewLine
            ElseIf c.GetType() Is GetType(RadioButton) Then
                Dim cb As RadioButton = c
                checkString += cb.Name & "che=" & cb.Checked & vbNewLine
            ElseIf c.GetType() Is GetType(ComboBox) Then
                Dim cbx As ComboBox = c
                checkString += cbx.Name & "ind=" & cbx.SelectedIndex & vbNewLine
            ElseIf c.GetType() Is GetType(TextBox) Then
                checkString += c.Name & "txt=" & c.Text & vbNewLine
            ElseIf c.GetType() Is GetType(TabControl) Then
                Dim tab As TabControl = c
                checkString += tab.Name & "ind=" & tab.SelectedIndex & vbNewLine
            End If
        Next c
        File.WriteAllText(TempFile, checkString)
        ' Position speichern
        Dim WindowConfig As String = ""
        Dim WindowConfigPath As String = PSTempPath() & "\PST_Groupdisplay_WndCfg.tmp"
        ' Left and Top on two lines, e.g. a form at 120, 80 writes "120" CRLF "80".
        WindowConfig = Me.Left & vbCrLf & Me.Top
        File.WriteAllText(WindowConfigPath, WindowConfig)

        Dim mSelection As New PsSelection
        Dim oProperty As New PsObjectProperties
        Dim oGroup As New PsObjectGroup
        Dim oGroupProperty As New PsGroupProperties
        Dim oPSDispManager As New PsDisplayClassManager
        Dim SelectionAllCopy As New PsSelection

        ' Cleared before the lookup so that only groups shown by this click are recorded.
        GroupsCurrent.Clear()
        ' Both values are text, so "5" equals "5" but "05" would not match; equality means the
        ' last position was already shown.
        If GroupCount.Text = GRD_ID.Text Then
            oPSDispManager.ShowInvisibleParts()
            SelectionAllCopy = Me.SelectionAll
            oPSDispManager.HideExcludeParts(SelectionAllCopy, False)
            PsDrawingProperties.DisplayLock()
            Me.Close()
        Else
            If GRDR002.Checked Then
                ' GRD_ID is 1-based, so GRD_ID minus one is the current entry and GRD_ID itself
                ' the next; with GRD_ID "3", indexes 2 and 3 are used, which requires the list to
                ' have more than GRD_ID entries.
                Dim GroupPosNum As String = GroupPosNumList(GRD_ID.Text - 1)
                Dim GroupPosNumNext As String = GroupPosNumList(GRD_ID.Text)
                Dim i As Long = 0
                ' A group appears once per selected part it contains, so a group may be hidden or
                ' shown more than once, and every group sharing the next position number is shown,
                ' the fields ending with the last one found.
                For i = 0 To Me.mSelection.ObjectCount - 1
                    Dim partID As Long = Me.mSelection.SelectedObject(i)
                    oProperty.readFrom(partID)
                    oGroup.GetGroupFrom(partID)
                    oGroupProperty.readFrom(partID)
                    If oGroupProperty.Posnum = GroupPosNum Then
                        ' The inner loop overwrites partID with group members, which is harmless
                        ' because the outer loop reads partID afresh on each pass.
                        mSelection = oGroup.getAllParts(partID)
                        Dim j As Integer = 0
                        For j = 0 To mSelection.ObjectCount - 1
                            partID = mSelection.SelectedObject(j)
                            oProperty.readFrom(partID)
                            oProperty.Visible = False
                            oProperty.writeTo(partID)
                        Next
                    ElseIf oGroupProperty.Posnum = GroupPosNumNext Then
                        oProperty.UpdateObjectData(partID)
                        ' Recorded before partID is reused below, so the list holds the selected
                        ' part through which the group was found.
                        GroupsCurrent.Add(partID.ToString)
                        GRD_Name.Text = oGroupProperty.Name
                        GRD_Note1.Text = oGroupProperty.Note1
                        GRD_Note2.Text = oGroupProperty.Note2
                        GRD_PosNum.Text = oGroupProperty.Posnum
                        GRD_ShipNum.Text = oGroupProperty.Sendnum
                        GRD_OrigPosNum.Text = oGroupProperty.OrigPosnum
                        GRD_ItemNum.Text = oGroupProperty.Article
                        ' The "#" format rounds to whole numbers and yields an empty string for
                        ' zero, so a 0 length shows as " x ...".
                        GRD_Dim.Text = oGroupProperty.Length.ToString("#") & " x " & oGroupProperty.Width.ToString("#") & " x " & oGroupProperty.Height.ToString("#")
                        GRD_Weight.Text = oGroupProperty.Weight.ToString("#")
                        GRD_TotalCount.Text = oGroupProperty.TotalCount
                        mSelection = oGroup.getAllParts(partID)
                        ' Here the part count comes from the group's part list, whereas
                        ' GRD_Last_Click shows the group property Count.
                        GRD_PartCount.Text = mSelection.ObjectCount
                        Dim j As Integer = 0
                        For j = 0 To mSelection.ObjectCount - 1
                            partID = mSelection.SelectedObject(j)
                            oProperty.readFrom(partID)
                            oProperty.Visible = True
                            oProperty.writeTo(partID)
                        Next
                    End If
                Next
            Else
                ' Main part mode matches on the part ID itself, so each position shows exactly the
                ' group whose main part is at that index, if that part is in mSelection.
                Dim GroupMainPartID As Long = Me.MainPartIDList(GRD_ID.Text - 1)
                Dim GroupMainPartIDNext As Long = Me.MainPartIDList(GRD_ID.Text)
                Dim i As Long = 0
                For i = 0 To Me.mSelection.ObjectCount - 1
                    Dim partID As Long = Me.mSelection.SelectedObject(i)
                    oProperty.readFrom(partID)
                    oGroup.GetGroupFrom(partID)
                    oGroupProperty.readFrom(partID)
                    ' The text of the part ID is compared with a Long, so the comparison relies on
                    ' implicit conversion.
                    If partID.ToString() = GroupMainPartID Then
                        mSelection = oGroup.getAllParts(partID)
                        Dim j As Integer = 0
                        For j = 0 To mSelection.ObjectCount - 1
                            partID = mSelection.SelectedObject(j)
                            oProperty.readFrom(partID)
                            oProperty.Visible = False
                            oProperty.writeTo(partID)
                        Next
                    ElseIf partID.ToString() = GroupMainPartIDNext Then
                        oProperty.UpdateObjectData(partID)
                        GRD_Name.Text = oGroupProperty.Name
                        GRD_Note1.Text = oGroupProperty.Note1
                        GRD_Note2.Text = oGroupProperty.Note2
                        GRD_PosNum.Text = oGroupProperty.Posnum
                        GRD_ShipNum.Text = oGroupProperty.Sendnum
                        GRD_OrigPosNum.Text = oGroupProperty.OrigPosnum
                        GRD_ItemNum.Text = oGroupProperty.Article
                        GRD_Dim.Text = oGroupProperty.Length.ToString("#") & " x " & oGroupProperty.Width.ToString("#") & " x " & oGroupProperty.Height.ToString("#")
                        GRD_Weight.Text = oGroupProperty.Weight.ToString("#")
                        GRD_TotalCount.Text = oGroupProperty.TotalCount
                        mSelection = oGroup.getAllParts(partID)
                        GRD_PartCount.Text = mSelection.ObjectCount
                        Dim j As Integer = 0
                        For j = 0 To mSelection.ObjectCount - 1
                            partID = mSelection.SelectedObject(j)
                            oProperty.readFrom(partID)
                            oProperty.Visible = True
                            oProperty.writeTo(partID)
                        Next
                    End If
                Next
            End If
            ' Gruppenzähler
            GRD_ID.Text += 1
            ' When the new position is the last one the button takes the caption of GRDL014,
            ' otherwise that of GRDL015, so the next click closes instead of moving on.
            If GroupCount.Text = GRD_ID.Text Then
                GRDB002.Text = GRDL014.Text
            Else
                GRDB002.Text = GRDL015.Text
            End If
            ' The previous button stays disabled at position 1, which keeps GRD_Last_Click from
            ' indexing the lists at minus one.
            If GRD_ID.Text < 2 Then
                GRDB001.Enabled = False
            Else
                GRDB001.Enabled = True
            End If

            Bentley.ProStructures.Drawing.PsDrawingProperties.DisplayLock()
        End If

    End Sub


    ''' <summary>
    ''' Keeps the dialog above the CAD window and creates the empty selections and lists; it does
    ''' not fill them or SelectionAll.
    ''' </summary>
    Private Sub GRD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
        mSelection = New PsSelection
        sSelection = New PsSelection
        GroupPosNumList = New ArrayList
        MainPartIDList = New ArrayList
        GroupsCurrent = New ArrayList
    End Sub


    ''' <summary>
    ''' Mirror of GRD_Next_Click going one position back: hides the group at GRD_ID, shows the one
    ''' at GRD_ID minus one and decrements GRD_ID, without saving state or closing.
    ''' </summary>
    Private Sub GRD_Last_Click(sender As Object, e As EventArgs) Handles GRDB001.Click
        Dim partID As Long
        Dim mSelection As New PsSelection
        Dim oProperty As New PsObjectProperties
        Dim oGroup As New PsObjectGroup
        Dim oGroupProperty As New PsGroupProperties

        GroupsCurrent.Clear()
        If GRDR002.Checked Then
            ' Indexes GRD_ID minus one and minus two, which is valid only while GRD_ID is at least
            ' 2, as enforced through GRDB001.Enabled.
            Dim GroupPosNum As String = GroupPosNumList(GRD_ID.Text - 1)
            Dim GroupPosNumLast As String = GroupPosNumList(GRD_ID.Text - 2)
            Dim i As Long = 0
            For i = 0 To Me.mSelection.ObjectCount - 1
                partID = Me.mSelection.SelectedObject(i)
                oProperty.readFrom(partID)
                oGroup.GetGroupFrom(partID)
                oGroupProperty.readFrom(partID)
                If oGroupProperty.Posnum = GroupPosNum Then
                    mSelection = oGroup.getAllParts(partID)
                    Dim j As Integer = 0
                    For j = 0 To mSelection.ObjectCount - 1
                        partID = mSelection.SelectedObject(j)
                        oProperty.readFrom(partID)
                        oProperty.Visible = False
                        oProperty.writeTo(partID)
                    Next
                ElseIf oGroupProperty.Posnum = GroupPosNumLast Then
                    GroupsCurrent.Add(partID.ToString)
                    GRD_Name.Text = oGroupProperty.Name
                    GRD_Note1.Text = oGroupProperty.Note1
                    GRD_Note2.Text = oGroupProperty.Note2
                    GRD_PosNum.Text = oGroupProperty.Posnum
                    GRD_ShipNum.Text = oGroupProperty.Sendnum
                    GRD_OrigPosNum.Text = oGroupProperty.OrigPosnum
                    GRD_ItemNum.Text = oGroupProperty.Article
                    GRD_Dim.Text = oGroupProperty.Length.ToString("#") & " x " & oGroupProperty.Width.ToString("#") & " x " & oGroupProperty.Height.ToString("#")
                    GRD_Weight.Text = oGroupProperty.Weight.ToString("#")
                    ' Unlike the next handler this shows the stored group Count rather than
                    ' counting the parts returned by getAllParts.
                    GRD_PartCount.Text = oGroupProperty.Count
                    GRD_TotalCount.Text = oGroupProperty.TotalCount
                    mSelection = oGroup.getAllParts(partID)
                    Dim j As Integer = 0
                    For j = 0 To mSelection.ObjectCount - 1
                        partID = mSelection.SelectedObject(j)
                        oProperty.readFrom(partID)
                        oProperty.Visible = True
                        oProperty.writeTo(partID)
                    Next

                End If
            Next
        Else
            Dim GroupMainPartID As Long = Me.MainPartIDList(GRD_ID.Text - 1)
            Dim GroupMainPartIDLast As Long = Me.MainPartIDList(GRD_ID.Text - 2)
            Dim i As Long = 0
            For i = 0 To Me.mSelection.ObjectCount - 1
                partID = Me.mSelection.SelectedObject(i)
                oProperty.readFrom(partID)
                oGroup.GetGroupFrom(partID)
                oGroupProperty.readFrom(partID)
                If partID.ToString() = GroupMainPartID Then
                    mSelection = oGroup.getAllParts(partID)
                    Dim j As Integer = 0
                    For j = 0 To mSelection.ObjectCount - 1
                        partID = mSelection.SelectedObject(j)
                        oProperty.readFrom(partID)
                        oProperty.Visible = False
                        oProperty.writeTo(partID)
                    Next
                ElseIf partID.ToString() = GroupMainPartIDLast Then
                    GRD_Name.Text = oGroupProperty.Name
                    GRD_Note1.Text = oGroupProperty.Note1
                    GRD_Note2.Text = oGroupProperty.Note2
                    GRD_PosNum.Text = oGroupProperty.Posnum
                    GRD_ShipNum.Text = oGroupProperty.Sendnum
                    GRD_OrigPosNum.Text = oGroupProperty.OrigPosnum
                    GRD_ItemNum.Text = oGroupProperty.Article
                    GRD_Dim.Text = oGroupProperty.Length.ToString("#") & " x " & oGroupProperty.Width.ToString("#") & " x " & oGroupProperty.Height.ToString("#")
                    GRD_Weight.Text = oGroupProperty.Weight.ToString("#")
                    GRD_PartCount.Text = oGroupProperty.Count
                    GRD_TotalCount.Text = oGroupProperty.TotalCount

                    mSelection = oGroup.getAllParts(partID)
                    Dim j As Integer = 0
                    For j = 0 To mSelection.ObjectCount - 1
                        partID = mSelection.SelectedObject(j)
                        oProperty.readFrom(partID)
                        oProperty.Visible = True
                        oProperty.writeTo(partID)
                    Next

                End If
            Next
        End If
        ' Gruppenzähler
        GRD_ID.Text -= 1
        If GroupCount.Text = GRD_ID.Text Then
            GRDB002.Text = GRDL014.Text
        Else
            GRDB002.Text = GRDL015.Text
        End If
        If GRD_ID.Text < 2 Then
            GRDB001.Enabled = False
        Else
            GRDB001.Enabled = True
        End If

        Bentley.ProStructures.Drawing.PsDrawingProperties.DisplayLock()
    End Sub

    ''' <summary>
    ''' Switches to position-number mode: relocates the current position number in GroupPosNumList
    ''' and shows every group that shares it.
    ''' </summary>
    Private Sub GRD_GroupPosAll_CheckedChanged(sender As Object, e As EventArgs) Handles GRDR002.CheckedChanged
        ' Only acts when GRD_check holds "1"; otherwise only the button caption below is updated.
        If Me.GRD_check.Text = "1" Then
            Dim GroupPosNum As String = GRD_PosNum.Text
            Dim i As Integer = 0
            ' No Exit For, so when a position number appears twice the last index wins; if none
            ' matches, GRD_ID keeps its old value.
            For i = 0 To Me.GroupPosNumList.Count - 1
                If GroupPosNum = GroupPosNumList(i) Then
                    GRD_ID.Text = i + 1
                End If
            Next
            If GRDR002.Checked Then
                Dim partID As Long
                Dim mSelection As New PsSelection
                Dim oProperty As New PsObjectProperties
                Dim oGroup As New PsObjectGroup
                Dim oGroupProperty As New PsGroupProperties
                Dim GroupPartID As Long

                GroupsCurrent.Clear()
                ' In this mode the number of positions is the number of distinct entries in
                ' GroupPosNumList.
                GroupCount.Text = GroupPosNumList.Count
                ' The main part at the same index is hidden first; a group whose position number
                ' matches is then shown again by the block below.
                GroupPartID = Me.MainPartIDList(GRD_ID.Text - 1)
                For i = 0 To Me.mSelection.ObjectCount - 1
                    partID = Me.mSelection.SelectedObject(i)
                    oProperty.readFrom(partID)
                    oGroup.GetGroupFrom(partID)
                    oGroupProperty.readFrom(partID)
                    If partID.ToString() = GroupPartID Then
                        mSelection = oGroup.getAllParts(partID)
                        Dim j As Integer = 0
                        For j = 0 To mSelection.ObjectCount - 1
                            partID = mSelection.SelectedObject(j)
                            oProperty.readFrom(partID)
                            oProperty.Visible = False
                            oProperty.writeTo(partID)
                        Next
                        ' Restores the selected part because the loop above overwrote partID with
                        ' group members, and GroupsCurrent must receive the selected part.
                        partID = Me.mSelection.SelectedObject(i)
                    End If
                    ' oGroupProperty still holds the group read for the selected part, so this
                    ' test uses that part's group even after the hide loop.
                    If oGroupProperty.Posnum = GroupPosNum Then
                        GroupsCurrent.Add(partID.ToString)
                        GRD_Name.Text = oGroupProperty.Name
                        GRD_Note1.Text = oGroupProperty.Note1
                        GRD_Note2.Text = oGroupProperty.Note2
                        GRD_PosNum.Text = oGroupProperty.Posnum
                        GRD_ShipNum.Text = oGroupProperty.Sendnum
                        GRD_OrigPosNum.Text = oGroupProperty.OrigPosnum
                        GRD_ItemNum.Text = oGroupProperty.Article
                        GRD_Dim.Text = oGroupProperty.Length.ToString("#") & " x " & oGroupProperty.Width.ToString("#") & " x " & oGroupProperty.Height.ToString("#")
                        GRD_Weight.Text = oGroupProperty.Weight.ToString("#")
                        GRD_TotalCount.Text = oGroupProperty.TotalCount
                        mSelection = oGroup.getAllParts(partID)
                        GRD_PartCount.Text = mSelection.ObjectCount
                        Dim j As Integer = 0
                        For j = 0 To mSelection.ObjectCount - 1
                            partID = mSelection.SelectedObject(j)
                            oProperty.readFrom(partID)
                            oProperty.Visible = True
                            oProperty.writeTo(partID)
                        Next
                        ' Called once for each matching selected part rather than once after the
                        ' loop.
                        Bentley.ProStructures.Drawing.PsDrawingProperties.DisplayLock()
                    End If
                Next
            End If
            ' GRD_ID text is compared numerically through implicit conversion, matching the rule
            ' used after each step.
            GRDB001.Enabled = (GRD_ID.Text >= 2)
        End If
        If GroupCount.Text = GRD_ID.Text Then
            GRDB002.Text = GRDL014.Text
        Else
            GRDB002.Text = GRDL015.Text
        End If
    End Sub

    ''' <summary>
    ''' Switches to main part mode: hides the groups listed in GroupsCurrent and shows only the
    ''' first main part group, in MainPartIDList order, whose position number equals GRD_PosNum.
    ''' </summary>
    Private Sub GRD_GroupPosSingle_CheckedChanged(sender As Object, e As EventArgs) Handles GRDR001.CheckedChanged
        If Me.GRD_check.Text = "1" Then
            If GRDR001.Checked Then
                Dim partID As Long
                Dim mSelection As New PsSelection
                Dim oProperty As New PsObjectProperties
                Dim oGroup As New PsObjectGroup
                Dim oGroupProperty As New PsGroupProperties
                Dim PartCheck As Long = 0

                ' Here the number of positions is taken from the number of selected parts, not
                ' from MainPartIDList.
                GroupCount.Text = Me.mSelection.ObjectCount
                For i = 0 To Me.MainPartIDList.Count - 1
                    For j = 0 To Me.mSelection.ObjectCount - 1
                        partID = Me.mSelection.SelectedObject(j)
                        oProperty.readFrom(partID)
                        If partID.ToString() = Me.MainPartIDList(i) Then
                            ' Only groups shown in position-number mode are hidden, so groups
                            ' shown by the other mode stay visible.
                            For k = 0 To Me.GroupsCurrent.Count - 1
                                If partID.ToString() = Me.GroupsCurrent(k) Then
                                    oGroup.GetGroupFrom(partID)
                                    oGroupProperty.readFrom(partID)
                                    mSelection = oGroup.getAllParts(partID)
                                    Dim l As Integer = 0
                                    For l = 0 To mSelection.ObjectCount - 1
                                        partID = mSelection.SelectedObject(l)
                                        oProperty.readFrom(partID)
                                        oProperty.Visible = False
                                        oProperty.writeTo(partID)
                                    Next
                                End If
                            Next
                            ' After the hide loop partID holds the last part returned by
                            ' getAllParts, and the group is read again from that part.
                            oGroup.GetGroupFrom(partID)
                            oGroupProperty.readFrom(partID)

                            If oGroupProperty.Posnum = GRD_PosNum.Text Then
                                ' PartCheck turns to 1 after the first match, so later main parts
                                ' with the same position number are skipped and GRD_ID points at
                                ' the first one.
                                If PartCheck = 0 Then
                                    GRD_ID.Text = i + 1
                                    GRD_Name.Text = oGroupProperty.Name
                                    GRD_Note1.Text = oGroupProperty.Note1
                                    GRD_Note2.Text = oGroupProperty.Note2
                                    GRD_PosNum.Text = oGroupProperty.Posnum
                                    GRD_ShipNum.Text = oGroupProperty.Sendnum
                                    GRD_OrigPosNum.Text = oGroupProperty.OrigPosnum
                                    GRD_ItemNum.Text = oGroupProperty.Article
                                    GRD_Dim.Text = oGroupProperty.Length.ToString("#") & " x " & oGroupProperty.Width.ToString("#") & " x " & oGroupProperty.Height.ToString("#")
                                    GRD_Weight.Text = oGroupProperty.Weight.ToString("#")
                                    GRD_TotalCount.Text = oGroupProperty.TotalCount
                                    mSelection = oGroup.getAllParts(partID)
                                    GRD_PartCount.Text = mSelection.ObjectCount
                                    Dim l As Integer = 0
                                    For l = 0 To mSelection.ObjectCount - 1
                                        partID = mSelection.SelectedObject(l)
                                        oProperty.readFrom(partID)
                                        oProperty.Visible = True
                                        oProperty.writeTo(partID)
                                    Next
                                    PartCheck = 1
                                End If
                            End If
                        End If
                    Next
                Next
                Bentley.ProStructures.Drawing.PsDrawingProperties.DisplayLock()
            End If
            GRDB001.Enabled = (GRD_ID.Text >= 2)
        End If
        If GroupCount.Text = GRD_ID.Text Then
            GRDB002.Text = GRDL014.Text
        Else
            GRDB002.Text = GRDL015.Text
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited name, notes, shipping number, original position number and item number
    ''' back to groups; position number, sizes, weight and counts are display only.
    ''' </summary>
    Private Sub GRD_change_Click(sender As Object, e As EventArgs) Handles GRDB004.Click
        Dim partID As Long
        Dim mSelection As New PsSelection
        Dim oProperty As New PsObjectProperties
        Dim oGroup As New PsObjectGroup
        Dim oGroupProperty As New PsGroupProperties
        If GRDR002.Checked Then
            ' In position-number mode every group reached through a selected part with this
            ' position number is updated, once per such part.
            Dim GroupPosNum As String = GroupPosNumList(GRD_ID.Text - 1)
            Dim i As Long = 0
            For i = 0 To Me.mSelection.ObjectCount - 1
                partID = Me.mSelection.SelectedObject(i)
                oProperty.readFrom(partID)
                oGroup.GetGroupFrom(partID)
                oGroupProperty.readFrom(partID)
                If oGroupProperty.Posnum = GroupPosNum Then

                    oGroupProperty.Name = GRD_Name.Text
                    oGroupProperty.Note1 = GRD_Note1.Text
                    oGroupProperty.Note2 = GRD_Note2.Text
                    oGroupProperty.Sendnum = GRD_ShipNum.Text
                    oGroupProperty.OrigPosnum = GRD_OrigPosNum.Text
                    oGroupProperty.Article = GRD_ItemNum.Text

                    oGroupProperty.writeTo(partID)

                End If
            Next
        Else

            ' In main part mode only the group whose main part is at the current position is
            ' updated.
            Dim GroupMainPartID As Long = Me.MainPartIDList(GRD_ID.Text - 1)
            Dim i As Long = 0
            For i = 0 To Me.mSelection.ObjectCount - 1
                partID = Me.mSelection.SelectedObject(i)
                oProperty.readFrom(partID)
                oGroup.GetGroupFrom(partID)
                oGroupProperty.readFrom(partID)
                If partID.ToString() = GroupMainPartID Then

                    oGroupProperty.Name = GRD_Name.Text
                    oGroupProperty.Note1 = GRD_Note1.Text
                    oGroupProperty.Note2 = GRD_Note2.Text
                    oGroupProperty.Sendnum = GRD_ShipNum.Text
                    oGroupProperty.OrigPosnum = GRD_OrigPosNum.Text
                    oGroupProperty.Article = GRD_ItemNum.Text

                    oGroupProperty.writeTo(partID)

                End If
            Next

        End If
    End Sub

End Class
End Namespace
