' Opens the object-based search window for one picked ProStructures object. The window's captions
' come from the resource file, and its last control states and screen position come from two temp
' files. Its fields are then filled with the picked object's properties. Captions and saved states
' are applied to a fresh form before the pick, so a cancelled pick ends with a message and the
' form is never shown. One collected control list is shared by the caption and state passes, and
' only controls held directly by the form, TabControl1, OBST001 or OBST002 take part.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Bentley.ProStructures
Imports Bentley.ProStructures.Configuration
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Assignment
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.Modeling
Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements IExtensionApplication
    'Objektbasierte Suche einstellen
    Sub objektbasierte_Suche()
        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor
        Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acDoc.Database
        ' In a layout (TileMode False) the command runs only while the paper space viewport itself
        ' is current. With a model viewport active it shows a message and returns before any form
        ' is built.
        If acCurDb.TileMode = False Then
            If ed.CurrentViewportObjectId <> acCurDb.PaperSpaceVportId Then
                Windows.Forms.MessageBox.Show(GetPSTResources().ChangeFromViewPort)
                Exit Sub
            End If
        End If
        ' A new form is built on every call, so nothing carries over from an earlier window except
        ' what the temp files hold.
        Dim OBSH001 As New OBSH001()
        ' Controls are gathered one level deep from each of the four containers. A control nested
        ' deeper inside one of them is not in the list, so neither its caption nor its saved state
        ' is applied.
        Dim controlList As New ArrayList
        For Each item As Control In OBSH001.Controls
            controlList.Add(item)
        Next
        For Each item As Control In OBSH001.TabControl1.Controls
            controlList.Add(item)
        Next
        For Each item As Control In OBSH001.OBST001.Controls
            controlList.Add(item)
        Next
        For Each item As Control In OBSH001.OBST002.Controls
            controlList.Add(item)
        Next
        ' Caption pass: if the resource file is missing, the designer texts stay as they are.
        If IO.File.Exists(PSTResourceFile()) Then
            Dim ix As Long = 0
            ' Both files are read with Encoding.Default, so their text must be saved in the
            ' encoding that setting resolves to on the running platform.
            Dim text() As String = IO.File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default)
            Do Until ix > text.Length - 1
                ' Only lines starting with "OBS" are used. Their first seven characters must equal
                ' a control name exactly, so this relies on seven-character names. The caption is
                ' a slice of up to 300 characters starting at "=", minus the "=", so at most 299
                ' characters. For example, in "OBSL001=Name" the "=" is at 8, Mid gives "=Name"
                ' (length 5) and Right(…, 4) gives "Name".
                If Left(text(ix), 3) = "OBS" Then
                    ' The same key scheme also sets the form's own title when the form's name
                    ' matches.
                    If OBSH001.Name = Left(text(ix), 7) Then OBSH001.Text = Right(Mid(text(ix), InStr(text(ix), "="), 300), Len(Mid(text(ix), InStr(text(ix), "="), 300)) - 1)
                    For Each item As Control In controlList
                        ' The type test is exact (GetType Is), so a control whose class derives
                        ' from Label, Button or another listed type is skipped. A control of an
                        ' unlisted type, such as a TextBox, never gets a caption here.
                        If item.GetType Is GetType(Label) Then
                            If item.Name = Left(text(ix), 7) Then item.Text = Right(Mid(text(ix), InStr(text(ix), "="), 300), Len(Mid(text(ix), InStr(text(ix), "="), 300)) - 1)
                        ElseIf item.GetType Is GetType(Button) Then
                            If item.Name = Left(text(ix), 7) Then item.Text = Right(Mid(text(ix), InStr(text(ix), "="), 300), Len(Mid(text(ix), InStr(text(ix), "="), 300)) - 1)
                        ElseIf item.GetType Is GetType(TabPage) Then
                            If item.Name = Left(text(ix), 7) Then item.Text = Right(Mid(text(ix), InStr(text(ix), "="), 300), Len(Mid(text(ix), InStr(text(ix), "="), 300)) - 1)
                        ElseIf item.GetType Is GetType(CheckBox) Then
                            If item.Name = Left(text(ix), 7) Then item.Text = Right(Mid(text(ix), InStr(text(ix), "="), 300), Len(Mid(text(ix), InStr(text(ix), "="), 300)) - 1)
                        ElseIf item.GetType Is GetType(RadioButton) Then
                            If item.Name = Left(text(ix), 7) Then item.Text = Right(Mid(text(ix), InStr(text(ix), "="), 300), Len(Mid(text(ix), InStr(text(ix), "="), 300)) - 1)
                        ElseIf item.GetType Is GetType(GroupBox) Then
                            If item.Name = Left(text(ix), 7) Then item.Text = Right(Mid(text(ix), InStr(text(ix), "="), 300), Len(Mid(text(ix), InStr(text(ix), "="), 300)) - 1)
                        End If
                    Next
                End If
                ix = ix + 1
            Loop
        End If
        ' State pass: restores the settings the window last saved to this temp file. If the file
        ' is absent, the form keeps its designer state.
        Dim strFile As String = PSTTempPath() & "\PST_Objectbased_Search.tmp"
        If IO.File.Exists(strFile) Then
            Dim ix As Long = 0
            Dim text() As String = IO.File.ReadAllLines(strFile, System.Text.Encoding.Default)
            Do Until ix > text.Length - 1
                ' A later line for the same key overwrites the value from an earlier one.
                For Each item As Control In controlList
                    ' A settings line is "<control name><suffix>=<value>": "ena" for Enabled,
                    ' "che" for Checked, "ind" for SelectedIndex, "txt" for Text. The key is the
                    ' text before the first "=", which holds only while the part from "=" on is at
                    ' most 100 characters, or at any length for "txt". Every line is tested
                    ' against every collected control.
                    If item.Name & "ena" = Left(text(ix), Len(text(ix)) - Len(Mid(text(ix), InStr(text(ix), "="), 100))) Then
                        ' Enabled becomes True only when the up to nine characters after "=" read
                        ' exactly "True". Any other value, including an empty one, disables the
                        ' control.
                        If Right(Mid(text(ix), InStr(text(ix), "="), 10), Len(Mid(text(ix), InStr(text(ix), "="), 10)) - 1) = "True" Then
                            item.Enabled = True
                        Else
                            item.Enabled = False
                        End If
                    End If
                    If item.GetType Is GetType(CheckBox) Then
                        If item.Name & "che" = Left(text(ix), Len(text(ix)) - Len(Mid(text(ix), InStr(text(ix), "="), 100))) Then
                            Dim chk As CheckBox = item
                            ' The text after "=" is converted to Boolean by implicit conversion. A
                            ' value that cannot be converted raises an exception and ends the
                            ' command before the pick.
                            chk.Checked = Right(Mid(text(ix), InStr(text(ix), "="), 10), Len(Mid(text(ix), InStr(text(ix), "="), 10)) - 1)
                        End If
                    ElseIf item.GetType Is GetType(RadioButton) Then
                        If item.Name & "che" = Left(text(ix), Len(text(ix)) - Len(Mid(text(ix), InStr(text(ix), "="), 100))) Then
                            Dim rb As RadioButton = item
                            rb.Checked = Right(Mid(text(ix), InStr(text(ix), "="), 10), Len(Mid(text(ix), InStr(text(ix), "="), 10)) - 1)
                        End If
                    ElseIf item.GetType Is GetType(ComboBox) Then
                        If item.Name & "ind" = Left(text(ix), Len(text(ix)) - Len(Mid(text(ix), InStr(text(ix), "="), 100))) Then
                            Dim combo As ComboBox = item
                            ' The text becomes an integer index. An index outside the combo box's
                            ' items raises an exception from the control.
                            combo.SelectedIndex = Right(Mid(text(ix), InStr(text(ix), "="), 10), Len(Mid(text(ix), InStr(text(ix), "="), 10)) - 1)
                        End If
                    ElseIf item.GetType Is GetType(TextBox) Then
                        If item.Name & "txt" = Left(text(ix), Len(text(ix)) - Len(Mid(text(ix), InStr(text(ix), "=")))) Then
                            ' The whole text after "=" is restored.
                            item.Text = Right(Mid(text(ix), InStr(text(ix), "=")), Len(Mid(text(ix), InStr(text(ix), "="))) - 1)
                        End If
                    ElseIf item.GetType Is GetType(TabControl) Then
                        If item.Name & "ind" = Left(text(ix), Len(text(ix)) - Len(Mid(text(ix), InStr(text(ix), "="), 100))) Then
                            Dim tabCtrl As TabControl = item
                            ' Restores the selected tab. This matches only controls of exact type
                            ' TabControl that sit in one of the four collected containers.
                            tabCtrl.SelectedIndex = Right(Mid(text(ix), InStr(text(ix), "="), 10), Len(Mid(text(ix), InStr(text(ix), "="), 10)) - 1)
                        End If
                    End If
                Next
                ix = ix + 1
            Loop
        End If
        Dim Wndloc As String = PSTTempPath() & "\PST_Objectbased_Search_WndCfg.tmp"
        ' The default position centres the form on the primary screen's working area. For example,
        ' width 1920 and form width 800 give x = 960 - 400 = 560. The designer size is used,
        ' before the AutoSize step below enlarges the form.
        Dim x As Long = (Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2) - (OBSH001.Width / 2)
        Dim y As Long = (Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2) - (OBSH001.Height / 2)
        ' A saved window file overrides both values: its first line is the left edge and its
        ' second the top. A file with fewer than two lines, or with non-numeric lines, raises an
        ' exception.
        If IO.File.Exists(Wndloc) Then
            Dim loadText() As String = IO.File.ReadAllLines(Wndloc, System.Text.Encoding.Default)
            x = loadText(0)
            y = loadText(1)
        End If

        Dim psSel As Bentley.ProStructures.Drawing.PsSelection
        psSel = New Bentley.ProStructures.Drawing.PsSelection
        Dim PropertiesOB As New Bentley.ProStructures.Property.PsObjectProperties

        ' PickObject prompts the user and returns the picked object's id, with 0 meaning nothing
        ' was picked. Everything in this branch depends on a nonzero id.
        Dim lngID As Long = psSel.PickObject(GetPSTResources().SelectPart)
        If lngID <> 0 Then

            ' All property fields below come from this one read. Empty text values are shown as
            ' "-" so no field is left blank.
            PropertiesOB.readFrom(lngID)
            'Bauteilname
            If PropertiesOB.Name = "" Then
                OBSH001.Bauteilname.Text = "-"
            Else
                OBSH001.Bauteilname.Text = PropertiesOB.Name
            End If
            'Positionsnummer
            If PropertiesOB.Posnum = "" Then
                OBSH001.PosNum.Text = "-"
            Else
                OBSH001.PosNum.Text = PropertiesOB.Posnum
            End If
            'Versandnummer
            If PropertiesOB.Sendnum = "" Then
                OBSH001.Versandnummer.Text = "-"
            Else
                OBSH001.Versandnummer.Text = PropertiesOB.Sendnum
            End If
            'Originalnummer
            If PropertiesOB.Originalnum = "" Then
                OBSH001.OrigPostionsnum.Text = "-"
            Else
                OBSH001.OrigPostionsnum.Text = PropertiesOB.Originalnum
            End If
            'Bemerkung 1 
            If PropertiesOB.Note1 = "" Then
                OBSH001.Bemerkung1.Text = "-"
            Else
                OBSH001.Bemerkung1.Text = PropertiesOB.Note1
            End If
            'Bemerkung 2 
            If PropertiesOB.Note2 = "" Then
                OBSH001.Bemerkung2.Text = "-"
            Else
                OBSH001.Bemerkung2.Text = PropertiesOB.Note2
            End If
            'Artikelnummer 
            If PropertiesOB.Article = "" Then
                OBSH001.Artikelnum.Text = "-"
            Else
                OBSH001.Artikelnum.Text = PropertiesOB.Article
            End If
            'Material
            If PropertiesOB.Material = 0 Then
                OBSH001.Material.Text = "-"
            Else
                ' A material of 0 is shown as "-". Any other number is looked up by name and also
                ' written to MaterialID, whose text is left unchanged in the "-" case.
                Dim ID_Material As Long = PropertiesOB.Material
                Dim matt As New PsMaterialTable

                Dim mat As String = matt.MaterialName(ID_Material)
                OBSH001.Material.Text = mat
                OBSH001.MaterialID.Text = ID_Material
            End If

            'Sichtbarkeitsklasse 
            Dim sc As Long = PropertiesOB.DisplayClass - 1
            ' DisplayClass is one higher than the manager's index. A value of 3 looks up
            ' ClassName(2) while the ID field shows 3; a value of 0 gives -1 and "-".
            If sc < 0 Then
                OBSH001.Sichtbarkeitsklasse.Text = "-"
            Else
                Dim dcm As New PsDisplayClassManager
                Dim Value As String = dcm.ClassName(sc)
                OBSH001.Sichtbarkeitsklasse.Text = Value
                OBSH001.SichtbarkeitsklasseID.Text = PropertiesOB.DisplayClass
            End If

            'Bereichsklasse 
            Dim ac As Long = PropertiesOB.AreaClass - 1
            ' Area classes follow the same one-higher rule: a value of 0 gives "-" and
            ' BereichsklasseID keeps its previous text.
            If ac < 0 Then
                OBSH001.Bereichsklasse.Text = "-"
            Else
                Dim acm As New PsAreaClassManager
                Dim Value As String = acm.ClassName(ac)
                OBSH001.Bereichsklasse.Text = Value
                OBSH001.BereichsklasseID.Text = PropertiesOB.AreaClass
            End If

            'Bauteilfamilie 
            Dim pc As Long = PropertiesOB.FamilyClass
            ' Family classes are used as the index directly, with no offset, so 0 is a valid
            ' lookup and only negative values show "-".
            If pc < 0 Then
                OBSH001.Bauteilfamilie.Text = "-"
            Else
                Dim pfc As New PsPartFamilyManager
                Dim Value As String = pfc.ClassName(pc)
                OBSH001.Bauteilfamilie.Text = Value
                OBSH001.BauteilfamilieID.Text = PropertiesOB.FamilyClass
            End If

            'Detailstil
            Dim saID As Long = PropertiesOB.DetailStyleId
            Dim saDP As New PsDrawingProperties
            saDP.GetDetailStyleArray()
            Dim saCount As Long = saDP.DetailStyleCount
            If saID < 0 Then
                OBSH001.Detailstil.Text = "-"
            Else
                OBSH001.Detailstil.Text = "-"
            End If

            'Objekttype
            Select Case PropertiesOB.ObjectType
                ' Each known type code maps to a resource caption followed by the code in
                ' brackets. For example, type 2 gives the Plate caption plus " (2)". Codes 1 and 7
                ' both use the UserSh caption.
                Case 0 : OBSH001.Objekttype.Text = GetPSTResources().StandardSh & " (" & PropertiesOB.ObjectType & ")"
                Case 2 : OBSH001.Objekttype.Text = GetPSTResources().Plate & " (" & PropertiesOB.ObjectType & ")"
                Case 11 : OBSH001.Objekttype.Text = GetPSTResources().ArcCombiSh & " (" & PropertiesOB.ObjectType & ")"
                Case 10 : OBSH001.Objekttype.Text = GetPSTResources().ArcDaWaSh & " (" & PropertiesOB.ObjectType & ")"
                Case 33 : OBSH001.Objekttype.Text = GetPSTResources().ArcPlate & " (" & PropertiesOB.ObjectType & ")"
                Case 9 : OBSH001.Objekttype.Text = GetPSTResources().ArcUserSh & " (" & PropertiesOB.ObjectType & ")"
                Case 8 : OBSH001.Objekttype.Text = GetPSTResources().ArcStandardSh & " (" & PropertiesOB.ObjectType & ")"
                Case 36 : OBSH001.Objekttype.Text = GetPSTResources().ArcWeldSh & " (" & PropertiesOB.ObjectType & ")"
                Case 38 : OBSH001.Objekttype.Text = GetPSTResources().Assemblie & " (" & PropertiesOB.ObjectType & ")"
                Case 39 : OBSH001.Objekttype.Text = GetPSTResources().Benchmark & " (" & PropertiesOB.ObjectType & ")"
                Case 29 : OBSH001.Objekttype.Text = GetPSTResources().PolylCombiSh & " (" & PropertiesOB.ObjectType & ")"
                Case 28 : OBSH001.Objekttype.Text = GetPSTResources().PolyDaWaSh & " (" & PropertiesOB.ObjectType & ")"
                Case 34 : OBSH001.Objekttype.Text = GetPSTResources().FlangedPlate & " (" & PropertiesOB.ObjectType & ")"
                Case 27 : OBSH001.Objekttype.Text = GetPSTResources().PolyUserSh & " (" & PropertiesOB.ObjectType & ")"
                Case 26 : OBSH001.Objekttype.Text = GetPSTResources().PolyStandardSh & " (" & PropertiesOB.ObjectType & ")"
                Case 37 : OBSH001.Objekttype.Text = GetPSTResources().PolyWeldSh & " (" & PropertiesOB.ObjectType & ")"
                Case 3 : OBSH001.Objekttype.Text = GetPSTResources().Bolt & " (" & PropertiesOB.ObjectType & ")"
                Case 105 : OBSH001.Objekttype.Text = GetPSTResources().Bracing & " (" & PropertiesOB.ObjectType & ")"
                Case 110 : OBSH001.Objekttype.Text = GetPSTResources().SpiralStair & " (" & PropertiesOB.ObjectType & ")"
                Case 7 : OBSH001.Objekttype.Text = GetPSTResources().UserSh & " (" & PropertiesOB.ObjectType & ")"
                Case 6 : OBSH001.Objekttype.Text = GetPSTResources().DaWaSh & " (" & PropertiesOB.ObjectType & ")"
                Case 101 : OBSH001.Objekttype.Text = GetPSTResources().ViewFrame & " (" & PropertiesOB.ObjectType & ")"
                Case 103 : OBSH001.Objekttype.Text = GetPSTResources().HandRail & " (" & PropertiesOB.ObjectType & ")"
                Case 25 : OBSH001.Objekttype.Text = GetPSTResources().ElevationFlag & " (" & PropertiesOB.ObjectType & ")"
                Case 106 : OBSH001.Objekttype.Text = GetPSTResources().Ladder & " (" & PropertiesOB.ObjectType & ")"
                Case 102 : OBSH001.Objekttype.Text = GetPSTResources().Purlin & " (" & PropertiesOB.ObjectType & ")"
                Case 20 : OBSH001.Objekttype.Text = GetPSTResources().PositionFlag & " (" & PropertiesOB.ObjectType & ")"
                Case 107 : OBSH001.Objekttype.Text = GetPSTResources().ShapeDistribution & " (" & PropertiesOB.ObjectType & ")"
                Case 111 : OBSH001.Objekttype.Text = GetPSTResources().SolidReference & " (" & PropertiesOB.ObjectType & ")"
                Case 1 : OBSH001.Objekttype.Text = GetPSTResources().UserSh & " (" & PropertiesOB.ObjectType & ")"
                Case 4 : OBSH001.Objekttype.Text = GetPSTResources().SpecialPart & " (" & PropertiesOB.ObjectType & ")"
                Case 100 : OBSH001.Objekttype.Text = GetPSTResources().Stair & " (" & PropertiesOB.ObjectType & ")"
                Case 32 : OBSH001.Objekttype.Text = GetPSTResources().VolumeBody & " (" & PropertiesOB.ObjectType & ")"
                Case 30 : OBSH001.Objekttype.Text = GetPSTResources().BtTrain & " (" & PropertiesOB.ObjectType & ")"
                Case 21 : OBSH001.Objekttype.Text = GetPSTResources().WeldFlag & " (" & PropertiesOB.ObjectType & ")"
                Case 35 : OBSH001.Objekttype.Text = GetPSTResources().WeldSh & " (" & PropertiesOB.ObjectType & ")"
                Case 22 : OBSH001.Objekttype.Text = GetPSTResources().Workframe & " (" & PropertiesOB.ObjectType & ")"
                ' An unlisted code is shown as its bare number and also popped up in a message
                ' box, which blocks until it is closed.
                Case Else : OBSH001.Objekttype.Text = PropertiesOB.ObjectType : MsgBox(PropertiesOB.ObjectType)
            End Select
            ' The raw code is written to ObjekttypeID for every type, known or not.
            OBSH001.ObjekttypeID.Text = PropertiesOB.ObjectType

            'Gruppenstruktur
            Dim group As New PsObjectGroup
            Dim myGroupProperties As New PsGroupProperties
            group.GetGroupFrom(lngID)
            myGroupProperties.readFrom(lngID)
            ' A PartCount of 0 means the object is in no group and counts as a single part. Inside
            ' a group, the main part is told apart by whether it has sub parts, and any other
            ' member is a sub part.
            If group.PartCount > 0 Then
                If group.IsMainPart(lngID) Then
                    If group.SubPartCount = 0 Then
                        OBSH001.Gruppenstruktur.Text = GetPSTResources().MainPartwithoutSubparts
                    Else
                        OBSH001.Gruppenstruktur.Text = GetPSTResources().MainPart
                    End If

                Else
                    OBSH001.Gruppenstruktur.Text = GetPSTResources().SubPart
                End If
            Else
                OBSH001.Gruppenstruktur.Text = GetPSTResources().SinglePart
            End If

            ' A style name is shown only for type codes 20, 3, 21 and 25, which are the position
            ' flag, bolt, weld flag and elevation flag captions above. For every other type, and
            ' for an empty name, the label reads "-".
            If PropertiesOB.ObjectType = 20 Or PropertiesOB.ObjectType = 3 Or PropertiesOB.ObjectType = 21 Or PropertiesOB.ObjectType = 25 Then
                If PropertiesOB.StyleName.Length > 0 Then
                    OBSH001.lbnStyleName.Text = PropertiesOB.StyleName
                Else
                    OBSH001.lbnStyleName.Text = "-"
                End If
            Else
                OBSH001.lbnStyleName.Text = "-"
            End If
            ' These four labels get their captions from the resources but are hidden. The group
            ' result itself is shown in Gruppenstruktur.
            OBSH001.Mainpart.Text = GetPSTResources().MainPart
            OBSH001.Subpart.Text = GetPSTResources().SubPart
            OBSH001.SinglePart.Text = GetPSTResources().SinglePart
            OBSH001.MainpartwithoutSubparts.Text = GetPSTResources().MainPartwithoutSubparts

            OBSH001.Mainpart.Visible = False
            OBSH001.Subpart.Visible = False
            OBSH001.SinglePart.Visible = False
            OBSH001.MainpartwithoutSubparts.Visible = False

            ' The form is shown while hidden so AutoSize can fit it to its contents before it
            ' appears. Then 10 pixels are added to height and width, and AutoSize is turned off so
            ' that size stays fixed. Position is applied only after sizing. Show is modeless, so
            ' the method returns while the window stays open.
            OBSH001.Visible = False
            OBSH001.Show()
            OBSH001.AutoSize = True
            OBSH001.Height = OBSH001.Height + 10
            OBSH001.Width = OBSH001.Width + 10
            OBSH001.AutoSize = False
            OBSH001.Left = x
            OBSH001.Top = y
            OBSH001.Visible = True
            OBSH001.BringToFront()
        Else
            ' With no pick, only this message appears and the form built above is never displayed.
            MsgBox(GetPSTResources().NoPSObject)
        End If
    End Sub
End Class
End Namespace
