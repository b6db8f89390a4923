' Defines AutoCAD commands for a ProStructures model, each registered under two names that call
' one shared worker routine. One worker collects the mirrored objects from a selection and passes
' them to the display-class manager. Another shows the model-space background colour preference as
' a raw number. The main-part swap dissolves a picked group and recreates it around a newly picked
' former member, carrying six group properties across. The group-name update copies each group
' main part's name onto its group, and both of these workers first replace their default English
' prompts with lines read from PSTResourceFile.
Imports System.IO
Imports System.Text
Imports Bentley.ProStructures
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Assignment
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Modeling
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.Selection
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput

Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements IExtensionApplication

    ''' <summary>
    ''' Both command names run the same worker, so behaviour changes belong in gespiegelte_Objekte
    ''' rather than in either wrapper.
    ''' </summary>
    <CommandMethod("PSW_gespiegelte_Objekte")>
    Public Sub PSW_gespiegelte_Objekte()
        gespiegelte_Objekte()
    End Sub

    <CommandMethod("PST_mirrored_objects")>
    Public Sub PST_mirrored_objects()
        gespiegelte_Objekte()
    End Sub

    ''' <summary>
    ''' Builds a second selection holding only the mirrored objects from the user's selection and
    ''' hands it to HideExcludeParts.
    ''' </summary>
    Sub gespiegelte_Objekte()
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor()
        Dim objId As Long

        Dim PsObjectSelection As New PsSelection
        Dim iAllObjectsSel As Long
        Dim iCnt As Long
        Dim cadPhysProperty As New PsObjectProperties
        Dim myPsDisplayClass As New PsDisplayClassManager
        Dim PsSelectionNew As New PsSelection


        ' No selection filter is applied, so the Mirrored test below does all the filtering.
        PsObjectSelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.None)
        ' SelectObjects returns the number of objects picked, and zero is handled next.
        iAllObjectsSel = PsObjectSelection.SelectObjects(GetPSTResources.Selection)
        Dim AppNew As New Bentley.ProStructures.CadSystem.PsApplication
        ' With nothing picked, the EnableReturnForAll global setting decides between taking every
        ' object in the model and cancelling with a message.
        If iAllObjectsSel = 0 Then
            If AppNew.GlobalSettings.EnableReturnForAll Then
                iAllObjectsSel = PsObjectSelection.SelectAllObjects
            Else
                ed.WriteMessage(vbNewLine & GetPSTResources.Cancel & vbNewLine)
                Exit Sub
            End If
        End If
        If iAllObjectsSel > 0 Then
            For iCnt = 0 To PsObjectSelection.ObjectCount - 1
                objId = PsObjectSelection.SelectedObject(iCnt)
                ' One properties object is reused, and readFrom refreshes it for each ID before
                ' Mirrored is checked.
                cadPhysProperty.readFrom(objId)
                If cadPhysProperty.Mirrored = True Then
                    PsSelectionNew.AddObject(objId)
                End If
            Next
            ' This runs whenever the selection was non-empty, even when no object was mirrored and
            ' PsSelectionNew is empty.
            myPsDisplayClass.HideExcludeParts(PsSelectionNew, False)
        End If

    End Sub

    <CommandMethod("PSW_Hintergrundfarbe")>
    Public Sub PSW_Hintergrundfarbe()
        Hintergrundfarbe()
    End Sub

    <CommandMethod("PST_background_color")>
    Public Sub PST_background_color()
        Hintergrundfarbe()
    End Sub

    Sub Hintergrundfarbe()
        Dim prefs As Autodesk.AutoCAD.Interop.AcadPreferences = Autodesk.AutoCAD.ApplicationServices.Application.Preferences
        Dim Farbwert As Long
        ' The value is shown exactly as the preference returns it, with no conversion.
        Farbwert = prefs.Display.GraphicsWinModelBackgrndColor
        MsgBox("Aktuelle Hintergrundfarbe ist: " & Farbwert)
    End Sub

    <CommandMethod("PSW_Hauptteil_wechseln")>
    Public Sub PSW_Hauptteil_wechseln()
        Hauptteil_wechseln()
    End Sub

    <CommandMethod("PST_mainpart_swap")>
    Public Sub PST_mainpart_swap()
        Hauptteil_wechseln()
    End Sub

    ''' <summary>
    ''' Order matters. Prompts are loaded, the group's members and properties are captured, the
    ''' group is deleted, and only then is a new main part picked and the group recreated with the
    ''' saved properties written back.
    ''' </summary>
    Sub Hauptteil_wechseln()
        Dim PressText1 As String = "select group part:"
        Dim PressText2 As String = "part is not a group part"
        Dim PressText3 As String = "select new main part:"
        Dim PressText4 As String = "new main part must be selected from parts of the selected group"
        ' Without the resource file, the four default English texts stay in use.
        If File.Exists(PSTResourceFile) Then
            Dim intZeile As Long = 0
            Dim strTextZeilenArray = File.ReadAllLines(PSTResourceFile, Encoding.Default)
            While Not (intZeile > strTextZeilenArray.Length - 1)
                ' Left compares only the first seven characters, and later matching lines
                ' overwrite earlier ones, so the last MSWM001 line in the file wins.
                If Left(strTextZeilenArray(intZeile), 7) = "MSWM001" Then
                    ' Takes the text after the first "=". For "MSWM001=pick:", InStr gives 8, Mid
                    ' gives "=pick:", and Right with length minus one drops the "=". Mid needs a
                    ' start of at least 1, so a matching line must contain "=", and at most 299
                    ' characters after it are kept.
                    PressText1 = Right(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300), Len(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300)) - 1)
                End If
                If Left(strTextZeilenArray(intZeile), 7) = "MSWM002" Then
                    PressText2 = Right(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300), Len(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300)) - 1)
                End If
                If Left(strTextZeilenArray(intZeile), 7) = "MSWM003" Then
                    PressText3 = Right(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300), Len(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300)) - 1)
                End If
                If Left(strTextZeilenArray(intZeile), 7) = "MSWM004" Then
                    PressText4 = Right(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300), Len(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300)) - 1)
                End If
                intZeile += 1
            End While
        End If

        Dim PsObjectSelectionPart As New PsSelection()
        Dim cadPhysProperty As New PsObjectProperties()
        Dim PsSelectionSubParts As New PsSelection()
        Dim PsObjectGroup As New PsObjectGroup()
        Dim PsGroupProperties As New Bentley.ProStructures.Property.PsGroupProperties
        Dim StoreName As String = ""
        Dim StorePosnum As String = ""
        Dim StoreNote1 As String = ""
        Dim StoreNote2 As String = ""
        Dim StoreArticle As String = ""
        Dim StoreSendnum As String = ""
        Dim StoreMainPart As Long = 0

        Dim Done As Long = 0
        Dim ObjTempId As Long
        Dim iAllObjectsSel As Long
        Dim iCnt As Long

        ' PickObject returns the picked object's ID, or 0 when nothing is picked, so
        ' iAllObjectsSel holds an ID here, not a count.
        iAllObjectsSel = PsObjectSelectionPart.PickObject(vbNewLine & PressText1)
        ' Members are captured before DeleteGroupFrom, so they remain available to check the new
        ' pick and to rebuild the group.
        PsSelectionSubParts = PsObjectGroup.getAllParts(iAllObjectsSel)

        If iAllObjectsSel <> 0 Then
            PsObjectGroup.GetGroupFrom(iAllObjectsSel)
            PsGroupProperties.readFrom(iAllObjectsSel)
            ' A PartCount of zero means the picked object is in no group, so the command stops
            ' with PressText2 before anything is deleted.
            If PsObjectGroup.PartCount > 0 Then
                StoreName = PsGroupProperties.Name
                StorePosnum = PsGroupProperties.Posnum
                StoreNote1 = PsGroupProperties.Note1
                StoreNote2 = PsGroupProperties.Note2
                StoreArticle = PsGroupProperties.Article
                StoreSendnum = PsGroupProperties.Sendnum
                ' The former main part is kept so that a cancelled pick below can restore the
                ' original arrangement.
                StoreMainPart = PsObjectGroup.getMainPart
                PsObjectGroup.DeleteGroupFrom(iAllObjectsSel)
            Else
                MsgBox(PressText2)
                Exit Sub
            End If

            ' The loop exits only after a pick that matches one of the former group's parts. Every
            ' other pick shows PressText4 and asks again. A cancelled pick rebuilds the group around
            ' its former main part.
            While True
                ObjTempId = PsObjectSelectionPart.PickObject(vbNewLine & PressText3)
                If ObjTempId = 0 Then ObjTempId = StoreMainPart
                If PsSelectionSubParts.ObjectCount > 0 Then
                    For iCnt = 0 To PsSelectionSubParts.ObjectCount - 1
                        ' iAllObjectsSel is reused here to hold each former member's ID for
                        ' comparison with the pick.
                        iAllObjectsSel = PsSelectionSubParts.SelectedObject(iCnt)
                        If iAllObjectsSel = ObjTempId Then
                            PsObjectGroup.setMainPart(ObjTempId)
                            PsObjectGroup.AddSubParts(PsSelectionSubParts)
                            ' setMainPart and AddSubParts only configure the group object, and
                            ' Create builds the group in the model.
                            PsObjectGroup.Create()
                            Done = 1
                        End If
                    Next
                End If
                If Done = 1 Then
                    ' The recreated group's properties are reached through its new main part, then
                    ' the six saved values are written over them.
                    PsGroupProperties.readFrom(ObjTempId)
                    PsGroupProperties.Name = StoreName
                    PsGroupProperties.Posnum = StorePosnum
                    PsGroupProperties.Note1 = StoreNote1
                    PsGroupProperties.Note2 = StoreNote2
                    PsGroupProperties.Article = StoreArticle
                    PsGroupProperties.Sendnum = StoreSendnum
                    PsGroupProperties.writeTo(ObjTempId)
                    Exit While
                Else
                    MsgBox(PressText4)
                End If
            End While
        End If

    End Sub

    <CommandMethod("PSW_Update_Gruppennamen")>
    Public Sub PSW_Update_Gruppennamen()
        Update_Gruppennamen()
    End Sub

    <CommandMethod("PST_update_groupname")>
    Public Sub PST_update_groupname()
        Update_Gruppennamen()
    End Sub

    ''' <summary>
    ''' Goes through the selected objects. For each one that is the main part of a group whose name
    ''' differs from the part's own name, it sets the group name to the part name and counts the
    ''' change.
    ''' </summary>
    Sub Update_Gruppennamen()
        Dim PressText As String = " groups with a plate as main part have been updated"
        If File.Exists(PSTResourceFile) Then
            Dim intZeile As Long = 0
            Dim strTextZeilenArray = File.ReadAllLines(PSTResourceFile, Encoding.Default)
            While Not (intZeile > strTextZeilenArray.Length - 1)
                If Left(strTextZeilenArray(intZeile), 7) = "UGNM001" Then
                    PressText = Right(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300), Len(Mid(strTextZeilenArray(intZeile), InStr(strTextZeilenArray(intZeile), "=", CompareMethod.Binary), 300)) - 1)
                End If
                intZeile += 1
            End While
        End If

        Dim ed As Editor
        ed = Application.DocumentManager.MdiActiveDocument.Editor()
        Dim objId As Long

        Dim PsObjectSelection As New PsSelection
        Dim iAllObjectsSel As Long
        Dim iCnt As Long
        Dim cadPhysProperty As New PsObjectProperties
        Dim GroupsChanged As Long = 0


        ' And Not clears the Pad and LayoutLength flags from All, so every other object kind can
        ' be selected.
        PsObjectSelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.All And Not Bentley.ProStructures.SelectionFilter.Pad And Not Bentley.ProStructures.SelectionFilter.LayoutLength)
        iAllObjectsSel = PsObjectSelection.SelectObjects(GetPSTResources.Selection)
        Dim AppNew As New Bentley.ProStructures.CadSystem.PsApplication
        If iAllObjectsSel = 0 Then
            If AppNew.GlobalSettings.EnableReturnForAll Then
                iAllObjectsSel = PsObjectSelection.SelectAllObjects
            Else
                ed.WriteMessage(vbNewLine & GetPSTResources.Cancel & vbNewLine)
                Exit Sub
            End If
        End If
        If iAllObjectsSel > 0 Then
            For iCnt = 0 To PsObjectSelection.ObjectCount - 1
                objId = PsObjectSelection.SelectedObject(iCnt)
                cadPhysProperty.readFrom(objId)
                ' Objects whose ObjectType is -1 or below are skipped before any group lookup.
                If cadPhysProperty.ObjectType > -1 Then
                    Dim PsGroupMainPart As New PsObjectGroup()
                    Dim PsGroupProperties As New Bentley.ProStructures.Property.PsGroupProperties

                    PsGroupMainPart.GetGroupFrom(objId)
                    PsGroupProperties.readFrom(objId)
                    If PsGroupMainPart.PartCount > 0 Then
                        ' Only a main part's name is copied, so selecting other members of a group
                        ' leaves that group unchanged.
                        If PsGroupMainPart.IsMainPart(objId) Then
                            ' Writing only when the names differ keeps GroupsChanged a count of
                            ' actual changes.
                            If PsGroupProperties.Name <> cadPhysProperty.Name Then
                                PsGroupProperties.Name = cadPhysProperty.Name
                                PsGroupProperties.writeTo(objId)
                                GroupsChanged = GroupsChanged + 1
                            End If
                        End If
                    End If
                End If
            Next
        End If
        ' The count is printed ahead of the resource text. For example, 3 with the default text
        ' gives "3 groups with a plate as main part have been updated", since the default starts
        ' with a space.
        ed.WriteMessage(vbNewLine & GroupsChanged & PressText & vbNewLine)

    End Sub

    ''' <summary>
    ''' Like the other command pairs, both names start Baugruppenanzeige with no arguments.
    ''' </summary>
    <CommandMethod("PSW_Baugruppenanzeige")>
    Public Sub PSW_Baugruppenanzeige()
        Baugruppenanzeige()
    End Sub

    <CommandMethod("PST_Groupdisplaytool")>
    Public Sub PST_Groupdisplaytool()
        Baugruppenanzeige()
    End Sub

End Class
End Namespace
