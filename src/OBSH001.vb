' Provides a property-based part search dialog running inside a ProStructures session on AutoCAD.
' Clicking a search button saves the dialog's control states and window position to temp files,
' hides the dialog, and works out whether model space or a paper space layout is active. Model
' space filtering collects the parts whose chosen property equals the value on the form and passes
' them to HideExcludeParts; paper space filtering collects the non-matching entities and passes
' them to HideParts. Both paths use one shared per-part matcher, so each search button's criterion
' is defined in a single place.
Imports Bentley.ProStructures.Assignment
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Modeling
Imports Bentley.ProStructures.Property

Imports Autodesk.AutoCAD.ApplicationServices

Imports Autodesk.AutoCAD.DatabaseServices

Imports Autodesk.AutoCAD.EditorInput

Imports System.IO

Namespace ProSteelTools
Public Class OBSH001


    ''' <summary>
    ''' Builds a new PsApplication on every call and returns its temp folder; both temp file paths
    ''' in WriteTemp come from here.
    ''' </summary>
    Public Function PSTempPath() As String
        Dim pssession As New Bentley.ProStructures.CadSystem.PsApplication
        Return pssession.GlobalSettings.TempPath(True)
    End Function


    ''' <summary>
    ''' Persists the dialog state as two text files in the ProStructures temp folder and always
    ''' returns an empty string.
    ''' </summary>
    Public Function WriteTemp() As Object

        '----------------------------------------------------------------------------------------------------------
        ' Init Variables
        ' -------------------------------------------------------------------------------------------------------------
        Dim str As String = ""
        Dim strFileName As String = PSTempPath() & "\" & "PST_Objectbased_Search.tmp"
        '-----------------------------------------------

        Dim ctlList As New ArrayList

        ' Only direct children of the form are collected here; nested controls are reached only
        ' through the TabControl1 loop below.
        For Each ctl As Control In Me.Controls
            ctlList.Add(ctl)
        Next

        ' A TabControl's Controls collection holds its TabPage objects, so this adds the pages
        ' themselves, not the controls placed on them.
        For Each ctl As Control In TabControl1.Controls
            ctlList.Add(ctl)
        Next

        '--------------------------------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------------------------------
        For Each ctl As Control In ctlList
            ' Each control yields one line of the form name + "ena=" + True or False; for example,
            ' a disabled button named X writes "Xena=False".
            str &= ctl.Name & "ena=" & CStr(ctl.Enabled) & vbNewLine
            ' The type test is exact, so a class derived from TabControl gets no "ind=" line.
            If ctl.GetType Is GetType(TabControl) Then
                Dim ctltab As TabControl = ctl
                str &= ctltab.Name & "ind=" & CStr(ctltab.SelectedIndex) & vbNewLine
            End If
        Next
        File.WriteAllText(strFileName, str)

        Dim strFileName2 As String = PSTempPath() & "\" & "PST_Objectbased_Search_WndCfg.tmp"

        ' The second file holds two lines, Left and then Top, in screen pixels.
        File.WriteAllText(strFileName2, CStr(Me.Left) & vbNewLine & CStr(Me.Top))
        '========================================================================================================

        Return ""
    End Function

    ''' <summary>
    ''' Keeps the dialog above the drawing and hides the ID labels, which hold the raw values the
    ''' matcher compares for material, classes, family, detail style and object type.
    ''' </summary>
    Private Sub Objektbasierte_Suche_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.TopMost = True
        Me.MaterialID.Visible = False
        Me.SichtbarkeitsklasseID.Visible = False
        Me.BereichsklasseID.Visible = False
        Me.BauteilfamilieID.Visible = False
        Me.DetailstilID.Visible = False
        Me.ObjekttypeID.Visible = False


        ' A value label showing "-" means there is nothing to search for, so its search button is
        ' disabled; the other buttons keep their designer state.
        If Me.Bauteilname.Text = "-" Then
            Me.BauteilnameSuche.Enabled = False
        End If
        If Me.PosNum.Text = "-" Then
            Me.PosNumSuche.Enabled = False
        End If
        If Me.Versandnummer.Text = "-" Then
            Me.VersandnumSuche.Enabled = False
        End If
        If Me.OrigPostionsnum.Text = "-" Then
            Me.OrigPostionsnumSuche.Enabled = False
        End If
        If Me.Bemerkung1.Text = "-" Then
            Me.Bemerkung1Suche.Enabled = False
        End If
        If Me.Bemerkung2.Text = "-" Then
            Me.Bemerkung2Suche.Enabled = False
        End If
        If Me.Artikelnum.Text = "-" Then
            Me.ArtikelnumSuche.Enabled = False
        End If

        If Me.Material.Text = "-" Then
            Me.MaterialSuche.Enabled = False
        End If
        If Me.Sichtbarkeitsklasse.Text = "-" Then
            Me.SichtbarkeitsklasseSuche.Enabled = False
        End If
        If Me.Bereichsklasse.Text = "-" Then
            Me.BereichsklasseSuche.Enabled = False
        End If
        If Me.Bauteilfamilie.Text = "-" Then
            Me.BauteilfamilieSuche.Enabled = False
        End If
        If Me.Detailstil.Text = "-" Then
            Me.DetailstilSuche.Enabled = False
        End If
        If Me.Objekttype.Text = "-" Then
            Me.ObjekttypeSuche.Enabled = False
        End If
        If Me.Gruppenstruktur.Text = "-" Then
            Me.GruppenstrukturSuche.Enabled = False
        End If
        If Me.lbnStyleName.Text = "-" Then
            Me.StilNameSuche.Enabled = False
        End If

    End Sub

    Private Sub Abbrechen_Click(sender As Object, e As EventArgs) Handles OBSB001.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' ViewPort covers a floating viewport that is active inside a layout; no filter handles it.
    ''' </summary>
    Public Enum EnumActiveSpace
        ModelSpace
        PaperSpace
        ViewPort
    End Enum

    ''' <summary>
    ''' Shared handler for all fifteen search buttons; the clicked button's Name selects the
    ''' criterion in FilterBasedOnButtonNameSub_FilterSingleObject, so a renamed button would
    ''' silently match nothing.
    ''' </summary>
    Private Sub FilterBasedOnButtonName(sender As Object, e As EventArgs) Handles MaterialSuche.Click, SichtbarkeitsklasseSuche.Click, BereichsklasseSuche.Click, BauteilfamilieSuche.Click,
    DetailstilSuche.Click, ObjekttypeSuche.Click, GruppenstrukturSuche.Click, BauteilnameSuche.Click, PosNumSuche.Click, VersandnumSuche.Click, OrigPostionsnumSuche.Click, Bemerkung1Suche.Click,
    Bemerkung2Suche.Click, ArtikelnumSuche.Click, StilNameSuche.Click


        ' State is saved before the dialog is hidden and closed, so the temp files record the
        ' dialog exactly as the user left it.
        WriteTemp()
        Me.Hide()

        Dim btn As Button = sender
        Dim btnName As String = btn.Name

        Dim mActivePspace As OBSH001.EnumActiveSpace = DetectActiveSpace()

        ' When a floating viewport is active, neither filter runs, but the dialog still closes.
        If mActivePspace = EnumActiveSpace.ModelSpace Then
            FilterBasedOnButtonNameSub_FilterModelSpace(btnName)
        ElseIf mActivePspace = EnumActiveSpace.PaperSpace Then
            FilterBasedOnButtonNameSub_FilterPaperSpace(btnName)
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' TileMode True means model space; otherwise the current viewport is compared with the
    ''' layout's own paper space viewport to tell the layout sheet from a floating viewport.
    ''' </summary>
    Private Function DetectActiveSpace() As OBSH001.EnumActiveSpace
        Dim ed As Editor
        Dim mdoc As Document
        Dim mdatabase As Database
        ed = Core.Application.DocumentManager.MdiActiveDocument.Editor
        mdoc = Core.Application.DocumentManager.MdiActiveDocument
        mdatabase = mdoc.Database
        If mdatabase.TileMode = True Then
            Return EnumActiveSpace.ModelSpace
        Else
            If ed.CurrentViewportObjectId = mdatabase.PaperSpaceVportId Then
                Return EnumActiveSpace.PaperSpace
            Else
                Return EnumActiveSpace.ViewPort
            End If
        End If
    End Function
    ''' <summary>
    ''' Selects every object, reads each one's properties, and gathers the matches into mssNew,
    ''' which is then handed to HideExcludeParts.
    ''' </summary>
    Private Sub FilterBasedOnButtonNameSub_FilterModelSpace(btnName As String)

        Dim PartID As Long
        Dim mss As New PsSelection
        Dim mssNew As New PsSelection
        Dim SelectedParts As Long
        Dim ite As Integer
        ' A single PsObjectProperties instance is reused, with readFrom loading each part in turn.
        Dim objProp As New PsObjectProperties
        Dim psmngr As New PsDisplayClassManager

        mss.SetSelectionFilter(0)
        SelectedParts = mss.SelectAllObjects

        ' If nothing is selected, mssNew stays empty and is still passed to HideExcludeParts.
        If SelectedParts > 0 Then
            For ite = 0 To mss.ObjectCount - 1
                PartID = mss.SelectedObject(ite)
                objProp.readFrom(PartID)
                If FilterBasedOnButtonNameSub_FilterSingleObject(btnName, objProp, PartID) = True Then
                    mssNew.AddObject(PartID)
                End If
            Next
        End If
        psmngr.HideExcludeParts(mssNew, False)


        PsDrawingProperties.DisplayLock()
    End Sub

    ''' <summary>
    ''' Unlike model space, this builds the set of entities to hide: non-matching ProStructures
    ''' parts plus every other entity in the paper space block.
    ''' </summary>
    Private Sub FilterBasedOnButtonNameSub_FilterPaperSpace(btnName As String)
        Dim psmngr As New PsDisplayClassManager
        Dim mss As New PsSelection
        Dim mssNew As New PsSelection

        Dim cdoc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim cdb As Database = cdoc.Database
        Using actrans As Transaction = cdb.TransactionManager.StartTransaction()
            Dim bt As BlockTable = actrans.GetObject(cdb.BlockTableId, OpenMode.ForRead)
            Dim btr As BlockTableRecord = actrans.GetObject(bt(BlockTableRecord.PaperSpace), OpenMode.ForWrite)

            For Each Id As ObjectId In btr
                ' The numeric id is parsed for every entity, before the class check, since both
                ' branches need it.
                Dim PartID As Long = FilterBasedOnButtonNameSub_FilterPaperSpaceSub_KsPartFilter(Id.ToString)

                ' Only entities whose DXF class name starts with "ks_" (case-insensitive) are
                ' tested; all other entities are added to the hide set.
                If Id.ObjectClass.DxfName.Substring(0, 3).ToLower = "ks_" Then
                    Dim propPS As New PsObjectProperties
                    propPS.readFrom(PartID)
                    If Not FilterBasedOnButtonNameSub_FilterSingleObject(btnName, propPS, PartID) Then
                        mss.AddObject(PartID)
                    End If
                Else
                    mss.AddObject(PartID)
                End If
            Next
        End Using

        psmngr.HideParts(mss, False)
        PsDrawingProperties.DisplayLock()
    End Sub

    ''' <summary>
    ''' Converts an ObjectId's text form to a Long by removing the parentheses; for example "(123)"
    ''' becomes "123" and then 123. Long.Parse throws if anything other than digits remains.
    ''' </summary>
    Private Function FilterBasedOnButtonNameSub_FilterPaperSpaceSub_KsPartFilter(stringId As String) As Long
        If stringId.Contains(")") Then
            stringId = stringId.Replace(")", String.Empty)
        End If

        If stringId.Contains("(") Then
            stringId = stringId.Replace("(", String.Empty)
        End If
        Return Long.Parse(stringId)
    End Function

    ''' <summary>
    ''' Returns True when the part's property equals the text of the label for the clicked button;
    ''' the comparison is an exact string match, and an unrecognised button name returns False.
    ''' </summary>
    Private Function FilterBasedOnButtonNameSub_FilterSingleObject(btnName As String, partProp As PsObjectProperties, id As Long) As Boolean
        Dim isMatch As Boolean = False
        If btnName = "BauteilnameSuche" Then
            If partProp.Name = Me.Bauteilname.Text Then
                isMatch = True
            End If
        ElseIf btnName = "PosNumSuche" Then
            If partProp.Posnum = Me.PosNum.Text Then
                isMatch = True
            End If
        ElseIf btnName = "VersandnumSuche" Then
            If partProp.Sendnum = Me.Versandnummer.Text Then
                isMatch = True
            End If
        ElseIf btnName = "OrigPostionsnumSuche" Then
            If partProp.Originalnum = Me.OrigPostionsnum.Text Then
                isMatch = True
            End If
        ElseIf btnName = "Bemerkung1Suche" Then
            If partProp.Note1 = Me.Bemerkung1.Text Then
                isMatch = True
            End If
        ElseIf btnName = "Bemerkung2Suche" Then
            If partProp.Note2 = Me.Bemerkung2.Text Then
                isMatch = True
            End If
        ElseIf btnName = "ArtikelnumSuche" Then
            If partProp.Article = Me.Artikelnum.Text Then
                isMatch = True
            End If
        ElseIf btnName = "MaterialSuche" Then
            ' Material and the other class-type criteria are compared with the hidden ID labels,
            ' not with the visible names.
            If partProp.Material = Me.MaterialID.Text Then
                isMatch = True
            End If
        ElseIf btnName = "SichtbarkeitsklasseSuche" Then
            If partProp.DisplayClass = Me.SichtbarkeitsklasseID.Text Then
                isMatch = True
            End If
        ElseIf btnName = "BereichsklasseSuche" Then
            If partProp.AreaClass = Me.BereichsklasseID.Text Then
                isMatch = True
            End If
        ElseIf btnName = "BauteilfamilieSuche" Then
            If partProp.FamilyClass = Me.BauteilfamilieID.Text Then
                isMatch = True
            End If
        ElseIf btnName = "DetailstilSuche" Then
            If partProp.DetailStyleId = Me.DetailstilID.Text Then
                isMatch = True
            End If
        ElseIf btnName = "ObjekttypeSuche" Then
            If partProp.ObjectType = Me.ObjekttypeID.Text Then
                isMatch = True
            End If
        ElseIf btnName = "GruppenstrukturSuche" Then
            ' Group criterion: the part is classified as single part, main part without subparts,
            ' main part, or subpart, and it matches when Gruppenstruktur shows the same caption as
            ' the label for that class.
            Dim partGr As New PsObjectGroup
            Dim partGrProp As New PsGroupProperties
            partGr.GetGroupFrom(id)
            partGrProp.readFrom(id)

            ' PartCount 0 means the part belongs to no group, so it counts as a single part.
            If partGr.PartCount > 0 Then 'Group found
                If partGr.IsMainPart(id) Then ' Is Main Part (Top Element)?
                    ' For example, a main part whose group has two subparts matches only when
                    ' Gruppenstruktur equals the Mainpart label text.
                    If partGr.SubPartCount = 0 Then
                        If Me.Gruppenstruktur.Text = Me.MainpartwithoutSubparts.Text Then
                            isMatch = True
                        End If
                    Else
                        If Me.Gruppenstruktur.Text = Me.Mainpart.Text Then
                            isMatch = True
                        End If
                    End If
                Else
                    If Me.Gruppenstruktur.Text = Me.Subpart.Text Then
                        isMatch = True
                    End If
                End If
            Else
                If Me.Gruppenstruktur.Text = Me.SinglePart.Text Then
                    isMatch = True
                End If
            End If

        ElseIf btnName = "StilNameSuche" Then
            If partProp.StyleName = Me.lbnStyleName.Text Then
                isMatch = True
            End If
        End If
        Return isMatch
    End Function
End Class
End Namespace
