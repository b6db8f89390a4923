' Runs a Windows Forms dialog that exports ProStructures objects from the active AutoCAD drawing
' to SAT files in one of three ways: one file named after the drawing, one file per part, or one
' file per group with optional files for loose parts. File names are built from up to three
' property slots, each made of a prefix text, a chosen property and a postfix text. PreviewSP and
' PreviewGR build the same pattern from fixed sample values, so the user sees the naming before
' exporting. The OK handler first writes every control's state and the window position to two
' files in the ProStructures temp folder, hides the form, checks the target folders, collects the
' selection and then branches on the checked mode. The other handlers keep the slot controls
' enabled, visible and previewed in step with the mode; choosing '-' in slot two or three switches
' off that slot and, for slot two, slot three as well.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime


Imports Bentley.ProStructures
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Modeling
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.Dialogs
Imports Bentley.ProStructures.GA
Imports Bentley.ProStructures.Database
Imports Bentley.ProStructures.Configuration
Imports Bentley.ProStructures.Miscellaneous


Namespace ProSteelTools
''' <summary>
''' Declares no fields of its own. All state shared between the handlers lives in the form's
''' controls, and between runs in the two temp files written by SAT_ok_Click.
''' </summary>
Public Class EXPH001


    ''' <summary>
    ''' Returns the temp folder from the ProStructures global settings. Both callers append a
    ''' backslash and a file name, so the result is used as a folder path without a trailing
    ''' separator.
    ''' </summary>
    Public Function PSTempPath() As String   'Funktion zum Zwischenspeichern des Speicherortes der Dialogkonfiguration

        ' A new application object is created on every call and is not kept, so each call reads
        ' the setting as it is at that moment.
        Dim psapp As New Bentley.ProStructures.CadSystem.PsApplication

        PSTempPath = psapp.GlobalSettings.TempPath

    End Function



    ''' <summary>
    ''' Builds a sample file name for the per-part mode from fixed sample values, using the same
    ''' order of pieces as the real names built in SAT_ok_Click: prefix, value and postfix for each
    ''' of the three slots, then ".sat". Only the Text and SelectedIndex of the slot controls are
    ''' read, and nothing is written back, so it can be called from any change handler.
    ''' </summary>
    Public Function PreviewSP() As String

        Dim mPre1 As String
        Dim mPos1, mPos2, mPos3 As String
        Dim mVname1, mVname2, mVname3 As String

        ' Starting from empty strings means that an index outside the listed cases, such as -1
        ' when nothing is selected, adds nothing to the name.
        mVname1 = ""
        mVname2 = ""
        mVname3 = ""


        'Einstellung der ersten Eigenschaft

        mPre1 = SAT_pre1.Text
        ' The first slot has no '-' test, so its prefix and postfix always take part in the name,
        ' even when no property is chosen.
        mPos1 = SAT_pos1.Text

        ' The index order follows the per-part export in SAT_ok_Click: 0 name, 1 Posnum, 2
        ' Article, 3 Sendnum, 4 material name, 5 length, 6 height, 7 TotalCount. Each case puts a
        ' fixed sample in place of the real value.
        Select Case EXPC001.SelectedIndex

            Case 0

                mVname1 = "IPE200"

            Case 1

                mVname1 = "33"

            Case 2

                mVname1 = "1234"

            Case 3

                mVname1 = "4321"

            Case 4

                mVname1 = "S235JRG2"

            Case 5

                mVname1 = "4000"

            Case 6

                mVname1 = "20"

            Case 7

                mVname1 = "3"

        End Select


        'Einstellung der zweiten Eigenschaft

        Dim mPfx1, mPfx2 As String

        ' The second-slot prefix and postfix start empty so that, when slot two is '-', they add
        ' nothing to the result.
        mPfx1 = ""
        mPfx2 = ""

        mPos2 = ""
        mPos3 = ""

        ' A '-' in slot two clears both slot two and slot three, so whatever EXPC003 shows is
        ' ignored in that case.
        If EXPC002.Text = "-" Then

            mPfx1 = ""
            mVname2 = ""
            mPos2 = ""

            mPfx2 = ""
            mVname3 = ""
            mPos3 = ""

        Else

            ' From here on, slot two's prefix and postfix take part in the name, even when its
            ' index has no matching case.
            mPfx1 = SAT_pre2.Text
            mPos2 = SAT_pos2.Text

            ' In slots two and three the cases start at 1, so each property sits one index later
            ' than in slot one, and index 0 adds no value. Keep this offset in step with the
            ' matching Select blocks in SAT_ok_Click.
            Select Case EXPC002.SelectedIndex

                Case 1

                    mVname2 = "IPE200"

                Case 2

                    mVname2 = "33"

                Case 3

                    mVname2 = "1234"

                Case 4

                    mVname2 = "4321"

                Case 5

                    mVname2 = "S235JRG2"

                Case 6

                    mVname2 = "4000"

                Case 7

                    mVname2 = "20"

                Case 8

                    mVname2 = "3"

            End Select


            'Einstellung der dritten Eigenschaft

            If EXPC003.Text = "-" Then

                mPfx2 = ""
                mVname3 = ""
                mPos3 = ""

            Else

                ' Slot three is only reached when slot two is not '-', so a third property never
                ' appears without a second.
                mPfx2 = SAT_pre3.Text
                mPos3 = SAT_pos3.Text

                ' Same shifted index order as slot two: 1 name through 8 TotalCount.
                Select Case EXPC003.SelectedIndex

                    Case 1

                        mVname3 = "IPE200"

                    Case 2

                        mVname3 = "33"

                    Case 3

                        mVname3 = "1234"

                    Case 4

                        mVname3 = "4321"

                    Case 5

                        mVname3 = "S235JRG2"

                    Case 6

                        mVname3 = "4000"

                    Case 7

                        mVname3 = "20"

                    Case 8

                        mVname3 = "3"

                End Select

            End If

        End If

        ' Worked example: prefix "P", slot one index 1, postfix "_", and EXPC002 showing '-' give
        ' "P" & "33" & "_" & six empty strings & ".sat" = "P33_.sat".
        PreviewSP = mPre1 & mVname1 & mPos1 & mPfx1 & mVname2 & mPos2 & mPfx2 & mVname3 & mPos3 & ".sat"

    End Function


    ''' <summary>
    ''' Builds the sample file name for the group mode, the same way as PreviewSP but from the group
    ''' slot controls and with the sample values of the group properties.
    ''' </summary>
    Public Function PreviewGR() As String

        Dim mPre1 As String
        Dim mPos1, mPos2, mPos3 As String
        Dim mVname1, mVname2, mVname3 As String

        mVname1 = ""
        mVname2 = ""
        mVname3 = ""

        'Einstellung der ersten Eigenschaft

        mPre1 = SAT_BGpre1.Text
        ' As in PreviewSP, the first group slot has no '-' test, so its prefix and postfix are
        ' always used.
        mPos1 = SAT_BGpos1.Text

        ' The index order follows the group export in SAT_ok_Click: 0 name, 1 Posnum, 2 Article, 3
        ' Sendnum, 4 Width x Height x Length, 5 weight, 6 TotalCount. There are seven entries here
        ' against eight for parts, because groups have no material slot.
        Select Case EXPC004.SelectedIndex

            Case 0

                mVname1 = "IPE200"

            Case 1

                mVname1 = "33"

            Case 2

                mVname1 = "1234"

            Case 3

                mVname1 = "4321"

            Case 4

                mVname1 = "5000x300x200"

            Case 5

                mVname1 = "359,60"

            Case 6

                mVname1 = "3"

        End Select


        'Einstellung der zweiten Eigenschaft

        Dim mPfx1, mPfx2 As String

        mPfx1 = ""
        mPfx2 = ""

        mPos2 = ""
        mPos3 = ""

        ' A '-' in group slot two clears group slots two and three together, just as in PreviewSP.
        If EXPC005.Text = "-" Then

            mPfx1 = ""
            mVname2 = ""
            mPos2 = ""

            mPfx2 = ""
            mVname3 = ""
            mPos3 = ""

        Else

            mPfx1 = SAT_BGpre2.Text
            mPos2 = SAT_BGpos2.Text

            ' The cases start at 1, so each property is one index later than in group slot one.
            Select Case EXPC005.SelectedIndex

                Case 1

                    mVname2 = "IPE200"

                Case 2

                    mVname2 = "33"

                Case 3

                    mVname2 = "1234"

                Case 4

                    mVname2 = "4321"

                Case 5

                    mVname2 = "5000x300x200"

                Case 6

                    mVname2 = "359,60"

                Case 7

                    mVname2 = "3"

            End Select


            'Einstellung der dritten Eigenschaft

            If EXPC006.Text = "-" Then

                mPfx2 = ""
                mVname3 = ""
                mPos3 = ""

            Else

                mPfx2 = SAT_BGpre3.Text
                mPos3 = SAT_BGpos3.Text

                ' Same shifted order as group slot two: 1 name through 7 TotalCount.
                Select Case EXPC006.SelectedIndex

                    Case 1

                        mVname3 = "IPE200"

                    Case 2

                        mVname3 = "33"

                    Case 3

                        mVname3 = "1234"

                    Case 4

                        mVname3 = "4321"

                    Case 5

                        mVname3 = "5000x300x200"

                    Case 6

                        mVname3 = "359,60"

                    Case 7

                        mVname3 = "3"

                End Select

            End If

        End If


        ' Worked example: prefix "BG", slot one index 4, an empty postfix, prefix "-" and slot two
        ' index 5 with slot three '-' give "BG5000x300x200-359,60.sat".
        PreviewGR = mPre1 & mVname1 & mPos1 & mPfx1 & mVname2 & mPos2 & mPfx2 & mVname3 & mPos3 & ".sat"


    End Function


    ''' <summary>
    ''' Runs the export. The order matters: the control snapshot and window position are saved
    ''' before any check, so they are stored even when the export is then refused. The form is
    ''' hidden while the user picks objects in the drawing, and shown again only when a path check
    ''' fails. The three modes reuse mDWG, first as the drawing name and then as the name of each
    ''' file to be written.
    ''' </summary>
    Private Sub SAT_ok_Click(sender As Object, e As EventArgs) Handles EXPB001.Click

        ' The editor is used only to print the message shown when nothing was picked.
        Dim mpEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor

        Dim txt As String = ""
        ' Target of the control snapshot, which is rewritten on every press of OK.
        Dim tmppath As String = PSTempPath() & "\PST_Export_SAT.tmp"
        ' Collects the top-level controls and the direct children of the four group containers.
        ' Controls nested any deeper are not part of the snapshot.
        Dim allctrl As New ArrayList()

        For Each ctrl As Control In Me.Controls
            allctrl.Add(ctrl)
        Next

        For Each ctrl As Control In EXPG001.Controls
            allctrl.Add(ctrl)
        Next

        For Each ctrl As Control In EXPG002.Controls
            allctrl.Add(ctrl)
        Next

        For Each ctrl As Control In EXPG003.Controls
            allctrl.Add(ctrl)
        Next

        For Each ctrl As Control In EXPG004.Controls
            allctrl.Add(ctrl)
        Next

        ' Each control gives one line per entry in the form name + key + '=' + value, for example
        ' "EXPR001ena=True" followed by "EXPR001che=True" for a checked radio button. Every
        ' control gets an "ena" line; only the five listed types add a second line.
        For Each ctrl As Control In allctrl

            txt &= ctrl.Name & "ena=" & ctrl.Enabled & vbCrLf

            ' GetType() Is compares the exact type, so a control of a class derived from CheckBox,
            ' ComboBox and so on gets only its "ena" line.
            If ctrl.GetType() Is GetType(CheckBox) Then
                Dim chk As CheckBox = ctrl
                txt &= chk.Name & "che=" & chk.Checked & vbCrLf
            ElseIf ctrl.GetType() Is GetType(RadioButton) Then
                Dim rdb As RadioButton = ctrl
                txt &= rdb.Name & "che=" & rdb.Checked & vbCrLf
            ElseIf ctrl.GetType() Is GetType(ComboBox) Then
                Dim cmb As ComboBox = ctrl
                txt &= cmb.Name & "ind=" & cmb.SelectedIndex & vbCrLf
            ElseIf ctrl.GetType() Is GetType(TextBox) Then
                ' Text is written as it stands, so the line format assumes single-line text.
                txt &= ctrl.Name & "txt=" & ctrl.Text & vbCrLf
            ElseIf ctrl.GetType() Is GetType(TabControl) Then
                Dim tab As TabControl = ctrl
                txt &= tab.Name & "ind=" & tab.SelectedIndex & vbCrLf
            End If

        Next

        ' WriteAllText creates the file or replaces it completely, so no entries from earlier runs
        ' remain.
        IO.File.WriteAllText(tmppath, txt)

        'Speichern der Fenstereinstellung

        Dim winpostext As String = ""
        ' Separate file for the window position, also rewritten on every press of OK.
        Dim wnd As String = PSTempPath() & "\PST_Export_SAT_WndCfg.tmp"


        ' Two lines, Left and then Top, in screen coordinates; for example "120" CRLF "80".
        winpostext = Me.Left & vbCrLf & Me.Top

        'Fenstereinstellung wird gespeichert
        System.IO.File.WriteAllText(wnd, winpostext)

        'Fenster wird ausgeblendet
        Me.Hide()

        'Deklaration von Variablen für die Prozedur
        Dim MscTL As New Miscellaneous.PsMiscTools

        Dim fpsettings As New PsGlobalSettings
        Dim FilePath As String
        ' Final export folder. Depending on EXPO003, it is either SAT_Ordnerpfad itself or a
        ' subfolder under it named after SAT_Zeichnungsname (see SAT_pfad_Click and
        ' EXPO003_CheckedChanged).
        FilePath = SAT_pfad_txt.Text

        Dim MyObjectHandle As Long
        Dim cnt As Long
        Dim myObjectProperties As New PsObjectProperties
        ' Roles of the selections: mySelection holds what the user picked, mySelection2 the main
        ' parts of groups, mySelection3 the parts of the group file being collected, mySelection4
        ' the parts that belong to no group, and mySelection5 the parts of a further group with
        ' the same Posnum.
        Dim mySelection As New PsSelection
        Dim mySelection2 As New PsSelection
        Dim mySelection3 As New PsSelection
        Dim mySelection4 As New PsSelection
        Dim mySelection5 As New PsSelection
        Dim myobjectgroup As New PsObjectGroup
        Dim myGroupProperties As New PsGroupProperties

        Dim mcount As Long = 0

        'Abbruchbedingungen prüfen

        If FilePath = "" Then

            ' An empty target shows the EXPL006 text and brings the hidden form back, so the user
            ' can correct the path without opening the dialog again.
            MsgBox(EXPL006.Text)

            Me.Show()

        Else

            ' The chosen base folder must already exist. Only the final folder is created below,
            ' and Directory.CreateDirectory also creates any missing folders in between.
            If Not System.IO.Directory.Exists(SAT_Ordnerpfad.Text) Then

                MsgBox(EXPL007.Text)

                Me.Show()

            Else

                'Existiert der Pfad schon oder nicht

                If Not System.IO.Directory.Exists(FilePath) Then

                    'Ordner wird erstellt
                    System.IO.Directory.CreateDirectory(FilePath)

                Else

                    'Do nothing

                End If

                ' For a saved drawing this is the full file path of the active document.
                Dim mNAMEDWG As String = Application.DocumentManager.MdiActiveDocument.Name

                MsgBox(mNAMEDWG)

                ' Strips folder and extension, so "C:\Jobs\Hall.dwg" gives "Hall", which is the
                ' name used in the one-file mode.
                Dim mDWG As String = System.IO.Path.GetFileNameWithoutExtension(mNAMEDWG)

                MsgBox(mDWG)

                'Selektionsfilter für die Auswahl (nur Bauteile) werden gesetzt

                mySelection2.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Standard_Parts)
                ' These three selections are filled only through AddObject or by being replaced
                ' with getAllParts, not by picking.
                mySelection3.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Standard_Parts)
                mySelection4.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Standard_Parts)

                ' The first pick accepts every object type; the prompt shown is the text of
                ' EXPL003, and cnt is the number of objects picked.
                mySelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.ALL)
                cnt = mySelection.SelectObjects(EXPL003.Text)


                ' A second application object, used only to read EnableReturnForAll.
                Dim ProSteelApp As New Bentley.ProStructures.CadSystem.PsApplication

                ' An empty pick either falls back to SelectAllObjects with the standard-parts
                ' filter, when the global setting allows it, or stops the export.
                If cnt = 0 Then

                    If ProSteelApp.GlobalSettings.EnableReturnForAll Then

                        mySelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Standard_Parts)
                        cnt = mySelection.SelectAllObjects

                    Else

                        ' The message comes from EXPL004. Exit Sub leaves the form hidden and does
                        ' not reach Me.Close.
                        mpEditor.WriteMessage(vbCrLf & EXPL004.Text & vbCrLf)
                        Exit Sub

                    End If

                End If

                ' When the fallback also returns 0, no mode runs and the form is still closed at
                ' the end.
                If cnt > 0 Then

                    If EXPR001.Checked = True Then

                        'Es wird nur eine SAT-Datei erzeugt

                        If cnt > 0 Then

                            ' One-file mode: the whole selection goes into FilePath\<drawing
                            ' name>.sat. For "Hall" this is FilePath & "\Hall.sat".
                            MscTL.CreateOneSatFile(mySelection, FilePath & "\" & mDWG & ".sat")

                        End If

                    ElseIf EXPR002.Checked = True Then

                        'Für jedes Bauteil eine SAT-Datei

                        For i As Long = 0 To mySelection.ObjectCount - 1

                            ' Per-part mode: each picked object gets its own single-object
                            ' selection, so every call to CreateOneSatFile writes exactly one
                            ' object.
                            Dim SingleSelection As New PsSelection
                            SingleSelection.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Standard_Parts)

                            MyObjectHandle = mySelection.SelectedObject(i)
                            myObjectProperties.readFrom(MyObjectHandle)

                            ' Objects of type GroupMarkPart are skipped and produce no file.
                            If myObjectProperties.ObjectType <> Bentley.ProStructures.ObjectType.GroupMarkPart Then

                                SingleSelection.AddObject(MyObjectHandle)

                                'READ Draft Options Material Info for Report Materialname
                                Dim materialnumber1 As Long
                                ' The part stores a material number; PsMaterialTable turns it into
                                ' the name used by the material slot.
                                materialnumber1 = myObjectProperties.Material
                                Dim structureMaterial1 As New PsMaterialTable
                                Dim materialname1 As String
                                materialname1 = structureMaterial1.MaterialName(materialnumber1)

                                'Einführung von 3 Variablen für die 3 Eigenschaften
                                Dim MyPropValue1 As String = ""
                                Dim MyPropValue2 As String = ""
                                Dim MyPropValue3 As String = ""

                                'Einführung von 3 Variablen für die Präfixe der Eigenschaften
                                Dim MyPrefix1 As String = ""
                                Dim MyPrefix2 As String = ""
                                Dim MyPrefix3 As String = ""

                                'Einführung von 3 Variablen für die Postfixe der Eigenschaften
                                Dim MyPostfix1 As String = ""
                                Dim MyPostfix2 As String = ""
                                Dim MyPostfix3 As String = ""

                                'Erste Eigenschaft dieser Reihe

                                MyPrefix1 = SAT_pre1.Text
                                MyPostfix1 = SAT_pos1.Text

                                ' Replaces the sample values of PreviewSP with the real properties
                                ' in the same index order.
                                Select Case EXPC001.SelectedIndex
                                    Case 0
                                        MyPropValue1 = myObjectProperties.name
                                    Case 1
                                        MyPropValue1 = myObjectProperties.Posnum
                                    Case 2
                                        MyPropValue1 = myObjectProperties.Article
                                    Case 3
                                        MyPropValue1 = myObjectProperties.Sendnum
                                    Case 4
                                        MyPropValue1 = materialname1
                                    Case 5
                                        ' Math.Round with 0 digits rounds half to even, so a
                                        ' length of 3999.6 gives 4000 and 4000.5 gives 4000. The
                                        ' number becomes text in the current culture.
                                        MyPropValue1 = Math.Round(myObjectProperties.Length, 0)
                                    Case 6
                                        MyPropValue1 = Math.Round(myObjectProperties.Height, 0)

                                    Case 7
                                        MyPropValue1 = myObjectProperties.TotalCount

                                End Select

                                'Zweite Eigenschaft dieser Reihe

                                If EXPC002.Text = "-" Then

                                    ' As in PreviewSP, '-' in slot two blanks slots two and three.
                                    MyPrefix2 = ""
                                    MyPropValue2 = ""
                                    MyPostfix2 = ""

                                    MyPrefix3 = ""
                                    MyPropValue3 = ""
                                    MyPostfix3 = ""

                                Else

                                    MyPrefix2 = SAT_pre2.Text
                                    MyPostfix2 = SAT_pos2.Text

                                    ' The shifted index order of slot two: 1 name to 8 TotalCount.
                                    Select Case EXPC002.SelectedIndex

                                        Case 1

                                            MyPropValue2 = myObjectProperties.name

                                        Case 2

                                            MyPropValue2 = myObjectProperties.Posnum

                                        Case 3

                                            MyPropValue2 = myObjectProperties.Article

                                        Case 4

                                            MyPropValue2 = myObjectProperties.Sendnum

                                        Case 5

                                            MyPropValue2 = materialname1

                                        Case 6

                                            MyPropValue2 = Math.Round(myObjectProperties.Length, 0)

                                        Case 7

                                            MyPropValue2 = Math.Round(myObjectProperties.Height, 0)

                                        Case 8

                                            MyPropValue2 = myObjectProperties.TotalCount

                                    End Select


                                    'Dritte Eigenschaft dieser Reihe

                                    If EXPC003.Text = "-" Then

                                        MyPrefix3 = ""
                                        MyPropValue3 = ""
                                        MyPostfix3 = ""

                                    Else

                                        MyPrefix3 = SAT_pre3.Text
                                        MyPostfix3 = SAT_pos3.Text

                                        Select Case EXPC003.SelectedIndex

                                            Case 1

                                                MyPropValue3 = myObjectProperties.name

                                            Case 2

                                                MyPropValue3 = myObjectProperties.Posnum

                                            Case 3

                                                MyPropValue3 = myObjectProperties.Article

                                            Case 4

                                                MyPropValue3 = myObjectProperties.Sendnum

                                            Case 5

                                                MyPropValue3 = materialname1

                                            Case 6

                                                MyPropValue3 = Math.Round(myObjectProperties.Length, 0)

                                            Case 7

                                                MyPropValue3 = Math.Round(myObjectProperties.Height, 0)

                                            Case 8

                                                MyPropValue3 = myObjectProperties.TotalCount

                                        End Select

                                    End If

                                End If

                                'Dateiname wird erstellt aus Präfix, Variablenwert, Postfix
                                mDWG = MyPrefix1 & MyPropValue1 & MyPostfix1 & MyPrefix2 & MyPropValue2 & MyPostfix2 & MyPrefix3 & MyPropValue3 & MyPostfix3 & ".sat"

                                'SAT Datei mit dem Namen und dem benötigten Inhalt wird erstellt
                                'Er prüft ob die Datei existiert, falls eine gleich benannte Datei gefunden wird, wird die erste weiter verwendet

                                If Not System.IO.File.Exists(FilePath & "\" & mDWG) Then

                                    ' Existence is checked on disk, so a file left from an earlier
                                    ' run with the same name also stops this part from being
                                    ' written. Two parts with the same Posnum under a Posnum-only
                                    ' pattern give a single file.
                                    MscTL.CreateOneSatFile(SingleSelection, FilePath & "\" & mDWG)
                                    'Die Datei wird tatsächlich ausgegeben

                                Else

                                    'do nothing

                                End If

                                SingleSelection = Nothing

                            End If

                        Next


                    ElseIf EXPR003.Checked = True Then

                        'create files for each assemblies and each other part in original order

                        'get all mainparts

                        For i As Long = 0 To mySelection.ObjectCount - 1

                            ' Group mode, first pass: sorts the picked objects into main parts of
                            ' groups and parts outside any group.
                            MyObjectHandle = mySelection.SelectedObject(i)
                            myObjectProperties.readFrom(MyObjectHandle)
                            myobjectgroup.GetGroupFrom(MyObjectHandle)
                            myGroupProperties.readFrom(MyObjectHandle)

                            ' An object inside a group counts only if it is the group's main part,
                            ' so each group is entered once. Its other members return later
                            ' through getAllParts.
                            If myobjectgroup.PartCount > 0 Then

                                If myobjectgroup.IsMainPart(MyObjectHandle) Then

                                    mySelection2.AddObject(MyObjectHandle)
                                    mcount += 1

                                End If

                            Else

                                ' Parts outside any group, again except GroupMarkPart, are kept
                                ' for the optional loose-part files.
                                If myObjectProperties.ObjectType <> Bentley.ProStructures.ObjectType.GroupMarkPart Then

                                    'export single part and all none group parts and loose parts one time 

                                    mySelection4.AddObject(MyObjectHandle)

                                End If

                            End If

                        Next

                        ' One entry per main part. With no main parts the bound is CInt(-1), which
                        ' gives an empty array, so the loops over it do not run.
                        Dim selmainparts(CInt(mySelection2.ObjectCount - 1)) As PsdGroupData
                        Dim holesel As New PsSelection
                        Dim mygroupposnum As Double


                        For i As Long = 0 To mySelection2.ObjectCount - 1

                            MyObjectHandle = mySelection2.SelectedObject(i)

                            'Beim Einlesen der Gruppe muss das Hauptbauteil verwendet werden
                            myGroupProperties.readFrom(MyObjectHandle)

                            ' An entry whose group Posnum is empty stays at the structure's
                            ' default, posnum 0 and handle Nothing. It sorts with 0 but matches no
                            ' handle in the loop below, so that group gets no file.
                            If myGroupProperties.Posnum <> "" Then

                                ' PsdGroupData is a structure, so this resets the array slot to
                                ' default values before it is filled.
                                selmainparts(i) = New PsdGroupData

                                ' The handle is kept as text; the loop below finds the object
                                ' again by comparing MyObjectHandle.ToString() with it.
                                selmainparts(i).mMainPartHandle = MyObjectHandle.ToString


                                myobjectgroup.GetGroupFrom(MyObjectHandle)
                                myGroupProperties.readFrom(MyObjectHandle)

                                If myGroupProperties.Posnum.Contains("}") Then

                                    ' Takes the text after the first "}" as the number. For
                                    ' "{X}12": InStr gives 3, Mid from there is "}12" (length 3),
                                    ' 5 - (3 - 1) = 3, and Substring(3) is "12", so 12. Val reads
                                    ' the leading digits, so "12a" sorts as 12.
                                    mygroupposnum = Val(myGroupProperties.Posnum.Substring(myGroupProperties.Posnum.Length - (Len(Mid(myGroupProperties.Posnum, InStr(myGroupProperties.Posnum, "}"), 100)) - 1)))

                                Else

                                    ' Without a brace, the whole Posnum is read the same way.
                                    mygroupposnum = Val(myGroupProperties.Posnum)

                                End If

                                ' The numeric posnum is used only for sorting; grouping further
                                ' down compares the Posnum strings.
                                selmainparts(i).mGroupPosnum = mygroupposnum

                                holesel.AddObject(MyObjectHandle)

                            End If
                        Next

                        ' Uses PsdGroupData.CompareTo, so the order is ascending by posnum only.
                        ' Array.Sort is not stable, so groups with the same number can end up in
                        ' any order among themselves.
                        System.Array.Sort(Of PsdGroupData)(selmainparts)

                        ' "NumberOne" marks that no group file has been started yet. After that,
                        ' rposnumhelp holds the Posnum of the group being collected in
                        ' mySelection3 under the name in mDWG.
                        Dim rposnumhelp As String = "NumberOne"
                        Dim cposnum As Double
                        Dim robjhandle As String

                        ' Walks the groups in sorted order. For each one the inner loop searches
                        ' mySelection2 for the object whose handle text matches.
                        For i As Long = 0 To UBound(selmainparts)

                            cposnum = selmainparts(i).mGroupPosnum
                            robjhandle = selmainparts(i).mMainPartHandle

                            For r As Integer = 0 To mySelection2.ObjectCount - 1

                                MyObjectHandle = mySelection2.SelectedObject(r)

                                ' Handles are unique within mySelection2, so at most one r matches
                                ' per sorted entry.
                                If MyObjectHandle.ToString() = robjhandle Then

                                    myObjectProperties.readFrom(MyObjectHandle)

                                    myobjectgroup.GetGroupFrom(MyObjectHandle)
                                    myGroupProperties.readFrom(MyObjectHandle)

                                    ' Three cases. The first group starts a pending file. A group
                                    ' with the same Posnum string as the pending one is merged
                                    ' into it when EXPO004 is checked, and skipped otherwise. Any
                                    ' other Posnum writes the pending file and starts a new one.
                                    ' For sorted Posnums "1", "1", "2": the first starts "1", the
                                    ' second is merged or skipped, the third writes "1" and starts
                                    ' "2", and the code after the loop writes "2".
                                    If rposnumhelp = "NumberOne" Then

                                        rposnumhelp = myGroupProperties.Posnum

                                        ' getAllParts returns a new selection of every part of the
                                        ' group, which replaces mySelection3 as the content of the
                                        ' pending file.
                                        mySelection3 = myobjectgroup.getAllParts(MyObjectHandle)

                                        'Einführung einer Variable für die erste Eigenschaft
                                        Dim MyPropValue1 As String = ""
                                        Dim MyPropValue2 As String = ""
                                        Dim MyPropValue3 As String = ""

                                        'Einführung von 3 Variablen für die Präfixe der Eigenschaften
                                        Dim MyPrefix1 As String = ""
                                        Dim MyPrefix2 As String = ""
                                        Dim MyPrefix3 As String = ""

                                        'Einführung von 3 Variablen für die Postfixe der Eigenschaften
                                        Dim MyPostfix1 As String = ""
                                        Dim MyPostfix2 As String = ""
                                        Dim MyPostfix3 As String = ""

                                        'Erste Eigenschaft dieser Reihe

                                        MyPrefix1 = SAT_BGpre1.Text
                                        MyPostfix1 = SAT_BGpos1.Text

                                        ' Group property order: 0 name, 1 Posnum, 2 Article, 3
                                        ' Sendnum, 4 size, 5 weight, 6 TotalCount, matching
                                        ' PreviewGR.
                                        Select Case EXPC004.SelectedIndex

                                            Case 0

                                                MyPropValue1 = myGroupProperties.name

                                            Case 1

                                                MyPropValue1 = myGroupProperties.Posnum

                                            Case 2

                                                MyPropValue1 = myGroupProperties.Article

                                            Case 3

                                                MyPropValue1 = myGroupProperties.Sendnum

                                            Case 4

                                                ' Each dimension is rounded half to even: width
                                                ' 300.4, height 200 and length 4999.7 give
                                                ' "300x200x5000".
                                                MyPropValue1 = Math.Round(myGroupProperties.Width, 0) & "x" & Math.Round(myGroupProperties.Height, 0) & "x" & Math.Round(myGroupProperties.Length, 0)

                                            Case 5

                                                ' Rounded to one decimal and turned into text in the
                                                ' current culture, so 359.64 becomes "359,6" where
                                                ' the decimal separator is a comma.
                                                MyPropValue1 = Math.Round(myGroupProperties.Weight, 1)

                                            Case 6

                                                MyPropValue1 = myGroupProperties.TotalCount

                                        End Select

                                        'Zweite Eigenschaft dieser Reihe

                                        If EXPC005.Text = "-" Then

                                            MyPrefix2 = ""
                                            MyPropValue2 = ""
                                            MyPostfix2 = ""

                                            MyPrefix3 = ""
                                            MyPropValue3 = ""
                                            MyPostfix3 = ""

                                        Else

                                            MyPrefix2 = SAT_BGpre2.Text
                                            MyPostfix2 = SAT_BGpos2.Text

                                            ' Shifted group order for slot two: 1 name to 7
                                            ' TotalCount.
                                            Select Case EXPC005.SelectedIndex

                                                Case 1

                                                    MyPropValue2 = myGroupProperties.name

                                                Case 2

                                                    MyPropValue2 = myGroupProperties.Posnum

                                                Case 3

                                                    MyPropValue2 = myGroupProperties.Article

                                                Case 4

                                                    MyPropValue2 = myGroupProperties.Sendnum

                                                Case 5

                                                    MyPropValue2 = Math.Round(myGroupProperties.Width, 0) & "x" & Math.Round(myGroupProperties.Height, 0) & "x" & Math.Round(myGroupProperties.Length, 0)

                                                Case 6

                                                    MyPropValue2 = Math.Round(myGroupProperties.Weight, 1)

                                                Case 7

                                                    MyPropValue2 = myGroupProperties.TotalCount

                                            End Select


                                            'Dritte Eigenschaft dieser Reihe

                                            If EXPC006.Text = "-" Then

                                                MyPrefix3 = ""
                                                MyPropValue3 = ""
                                                MyPostfix3 = ""

                                            Else

                                                MyPrefix3 = SAT_BGpre3.Text
                                                MyPostfix3 = SAT_BGpos3.Text

                                                Select Case EXPC006.SelectedIndex

                                                    Case 1

                                                        MyPropValue3 = myGroupProperties.name

                                                    Case 2

                                                        MyPropValue3 = myGroupProperties.Posnum

                                                    Case 3

                                                        MyPropValue3 = myGroupProperties.Article

                                                    Case 4

                                                        MyPropValue3 = myGroupProperties.Sendnum

                                                    Case 5

                                                        MyPropValue3 = Math.Round(myGroupProperties.Width, 0) & "x" & Math.Round(myGroupProperties.Height, 0) & "x" & Math.Round(myGroupProperties.Length, 0)

                                                    Case 6

                                                        MyPropValue3 = Math.Round(myGroupProperties.Weight, 1)

                                                    Case 7

                                                        MyPropValue3 = myGroupProperties.TotalCount

                                                End Select

                                            End If

                                        End If

                                        'Dateiname wird erstellt aus Präfix, Variablenwert, Postfix
                                        mDWG = MyPrefix1 & MyPropValue1 & MyPostfix1 & MyPrefix2 & MyPropValue2 & MyPostfix2 & MyPrefix3 & MyPropValue3 & MyPostfix3 & ".sat"

                                    ElseIf rposnumhelp = myGroupProperties.Posnum Then

                                        ' With EXPO004 checked, the parts of each further group
                                        ' with the same Posnum are added to the pending selection,
                                        ' so all of them go into one file. With it unchecked, the
                                        ' repeat is left out.
                                        If EXPO004.Checked Then
                                            mySelection5 = myobjectgroup.getAllParts(MyObjectHandle)

                                            For k As Integer = 0 To mySelection5.ObjectCount - 1

                                                ' This overwrites MyObjectHandle, but the r loop
                                                ' reassigns it before its next comparison, so the
                                                ' search is not affected.
                                                MyObjectHandle = mySelection5.SelectedObject(k)
                                                mySelection3.AddObject(MyObjectHandle)

                                            Next
                                        End If


                                    Else

                                        'create file without new group
                                        'Bauteile werden als .sat ausgegeben
                                        If Not System.IO.File.Exists(FilePath & "\" & mDWG) Then

                                            ' The pending group is written before its name is
                                            ' overwritten, because mDWG still holds the previous
                                            ' group's name at this point.
                                            MscTL.CreateOneSatFile(mySelection3, FilePath & "\" & mDWG)
                                            'Die Datei wird tatsächlich ausgegeben

                                        Else

                                            'do nothing

                                        End If

                                        ' Starts the next pending file from this group's parts and
                                        ' Posnum, then builds its name the same way as for the
                                        ' first group.
                                        mySelection3 = myobjectgroup.getAllParts(MyObjectHandle)

                                        ' Only consecutive groups with exactly this Posnum string
                                        ' are merged later; a posnum such as "{A}1" and a plain
                                        ' "1" sort together but count as different groups here.
                                        rposnumhelp = myGroupProperties.Posnum

                                        'Einführung einer Variable für die erste Eigenschaft
                                        Dim MyPropValue1 As String = ""
                                        Dim MyPropValue2 As String = ""
                                        Dim MyPropValue3 As String = ""

                                        'Einführung von 3 Variablen für die Präfixe der Eigenschaften
                                        Dim MyPrefix1 As String = ""
                                        Dim MyPrefix2 As String = ""
                                        Dim MyPrefix3 As String = ""

                                        'Einführung von 3 Variablen für die Postfixe der Eigenschaften
                                        Dim MyPostfix1 As String = ""
                                        Dim MyPostfix2 As String = ""
                                        Dim MyPostfix3 As String = ""

                                        'Erste Eigenschaft dieser Reihe

                                        MyPrefix1 = SAT_BGpre1.Text
                                        MyPostfix1 = SAT_BGpos1.Text

                                        ' Same group property order as for the first group, so
                                        ' both places must be changed together.
                                        Select Case EXPC004.SelectedIndex

                                            Case 0

                                                MyPropValue1 = myGroupProperties.name

                                            Case 1

                                                MyPropValue1 = myGroupProperties.Posnum

                                            Case 2

                                                MyPropValue1 = myGroupProperties.Article

                                            Case 3

                                                MyPropValue1 = myGroupProperties.Sendnum

                                            Case 4

                                                MyPropValue1 = Math.Round(myGroupProperties.Width, 0) & "x" & Math.Round(myGroupProperties.Height, 0) & "x" & Math.Round(myGroupProperties.Length, 0)

                                            Case 5

                                                MyPropValue1 = Math.Round(myGroupProperties.Weight, 1)

                                            Case 6

                                                MyPropValue1 = myGroupProperties.TotalCount

                                        End Select

                                        'Zweite Eigenschaft dieser Reihe

                                        If EXPC005.Text = "-" Then

                                            MyPrefix2 = ""
                                            MyPropValue2 = ""
                                            MyPostfix2 = ""

                                            MyPrefix3 = ""
                                            MyPropValue3 = ""
                                            MyPostfix3 = ""

                                        Else

                                            MyPrefix2 = SAT_BGpre2.Text
                                            MyPostfix2 = SAT_BGpos2.Text

                                            Select Case EXPC005.SelectedIndex

                                                Case 1

                                                    MyPropValue2 = myGroupProperties.name

                                                Case 2

                                                    MyPropValue2 = myGroupProperties.Posnum

                                                Case 3

                                                    MyPropValue2 = myGroupProperties.Article

                                                Case 4

                                                    MyPropValue2 = myGroupProperties.Sendnum

                                                Case 5

                                                    MyPropValue2 = Math.Round(myGroupProperties.Width, 0) & "x" & Math.Round(myGroupProperties.Height, 0) & "x" & Math.Round(myGroupProperties.Length, 0)

                                                Case 6

                                                    MyPropValue2 = Math.Round(myGroupProperties.Weight, 1)

                                                Case 7

                                                    MyPropValue2 = myGroupProperties.TotalCount

                                            End Select

                                            'Dritte Eigenschaft dieser Reihe

                                            If EXPC006.Text = "-" Then

                                                MyPrefix3 = ""
                                                MyPropValue3 = ""
                                                MyPostfix3 = ""

                                            Else

                                                MyPrefix3 = SAT_BGpre3.Text
                                                MyPostfix3 = SAT_BGpos3.Text

                                                Select Case EXPC006.SelectedIndex

                                                    Case 1

                                                        MyPropValue3 = myGroupProperties.name

                                                    Case 2

                                                        MyPropValue3 = myGroupProperties.Posnum

                                                    Case 3

                                                        MyPropValue3 = myGroupProperties.Article

                                                    Case 4

                                                        MyPropValue3 = myGroupProperties.Sendnum

                                                    Case 5

                                                        MyPropValue3 = Math.Round(myGroupProperties.Width, 0) & "x" & Math.Round(myGroupProperties.Height, 0) & "x" & Math.Round(myGroupProperties.Length, 0)

                                                    Case 6

                                                        MyPropValue3 = Math.Round(myGroupProperties.Weight, 1)

                                                    Case 7

                                                        MyPropValue3 = myGroupProperties.TotalCount

                                                End Select

                                            End If

                                        End If

                                        'Dateiname wird erstellt aus Präfix, Variablenwert, Postfix
                                        mDWG = MyPrefix1 & MyPropValue1 & MyPostfix1 & MyPrefix2 & MyPropValue2 & MyPostfix2 & MyPrefix3 & MyPropValue3 & MyPostfix3 & ".sat"

                                    End If
                                End If

                            Next
                        Next

                        'export last group
                        If rposnumhelp <> "NumberOne" And Not System.IO.File.Exists(FilePath & "\" & mDWG) Then

                            ' The loop leaves the last pending group unwritten, so it is written
                            ' here, if any group was started.
                            MscTL.CreateOneSatFile(mySelection3, FilePath & "\" & mDWG)
                            'Die Datei wird tatsächlich ausgegeben

                        Else

                            'do nothing

                        End If

                        'Checkt im PST DLG ein oder ausgeschaltet ist
                        If EXPO002.Checked Then

                            ' Loose-part files. mySelection4 is filled only in the group mode's
                            ' first pass, and the part slots (SAT_pre1 to SAT_pos3, EXPC001 to
                            ' EXPC003) are used for their names.
                            For i As Long = 0 To mySelection4.ObjectCount - 1

                                MyObjectHandle = mySelection4.SelectedObject(i)

                                ' One selection per part, so each file holds exactly one loose
                                ' part.
                                Dim singlesel As New PsSelection
                                singlesel.SetSelectionFilter(Bentley.ProStructures.SelectionFilter.Standard_Parts)

                                myObjectProperties.readFrom(MyObjectHandle)
                                singlesel.AddObject(MyObjectHandle)

                                'READ Draft Options Materia Info for Report Materialname
                                Dim materialnumber As Long
                                ' The material number is turned into a name the same way as in the
                                ' per-part mode.
                                materialnumber = myObjectProperties.Material
                                Dim structureMaterial As New PsMaterialTable
                                Dim materialname As String
                                materialname = structureMaterial.MaterialName(materialnumber)

                                'Einführung von 3 Variablen für die 3 Eigenschaften
                                Dim MyPropValue1 As String = ""
                                Dim MyPropValue2 As String = ""
                                Dim MyPropValue3 As String = ""

                                'Einführung von 3 Variablen für die Präfixe der Eigenschaften
                                Dim MyPrefix1 As String = ""
                                Dim MyPrefix2 As String = ""
                                Dim MyPrefix3 As String = ""

                                'Einführung von 3 Variablen für die Postfixe der Eigenschaften
                                Dim MyPostfix1 As String = ""
                                Dim MyPostfix2 As String = ""
                                Dim MyPostfix3 As String = ""

                                MyPrefix1 = SAT_pre1.Text
                                MyPostfix1 = SAT_pos1.Text

                                ' Same part property order as in the per-part mode: 0 name to 7
                                ' TotalCount.
                                Select Case EXPC001.SelectedIndex

                                    Case 0

                                        MyPropValue1 = myObjectProperties.name

                                    Case 1

                                        MyPropValue1 = myObjectProperties.Posnum

                                    Case 2

                                        MyPropValue1 = myObjectProperties.Article

                                    Case 3

                                        MyPropValue1 = myObjectProperties.Sendnum

                                    Case 4

                                        MyPropValue1 = materialname

                                    Case 5

                                        MyPropValue1 = Math.Round(myObjectProperties.Length, 0)

                                    Case 6

                                        MyPropValue1 = Math.Round(myObjectProperties.Height, 0)

                                    Case 7

                                        MyPropValue1 = myObjectProperties.TotalCount

                                End Select

                                'Zweite Eigenschaft dieser Reihe

                                If EXPC002.Text = "-" Then

                                    ' '-' in slot two blanks slots two and three here as well.
                                    MyPrefix2 = ""
                                    MyPropValue2 = ""
                                    MyPostfix2 = ""

                                    MyPrefix3 = ""
                                    MyPropValue3 = ""
                                    MyPostfix3 = ""

                                Else

                                    MyPrefix2 = SAT_pre2.Text
                                    MyPostfix2 = SAT_pos2.Text

                                    ' Shifted order of slot two, 1 name to 8 TotalCount.
                                    Select Case EXPC002.SelectedIndex

                                        Case 1

                                            MyPropValue2 = myObjectProperties.name

                                        Case 2

                                            MyPropValue2 = myObjectProperties.Posnum

                                        Case 3

                                            MyPropValue2 = myObjectProperties.Article

                                        Case 4

                                            MyPropValue2 = myObjectProperties.Sendnum

                                        Case 5

                                            MyPropValue2 = materialname

                                        Case 6

                                            MyPropValue2 = Math.Round(myObjectProperties.Length, 0)

                                        Case 7

                                            MyPropValue2 = Math.Round(myObjectProperties.Height, 0)

                                        Case 8

                                            MyPropValue2 = myObjectProperties.TotalCount

                                    End Select


                                    'Dritte Eigenschaft dieser Reihe

                                    If EXPC003.Text = "-" Then

                                        MyPrefix3 = ""
                                        MyPropValue3 = ""
                                        MyPostfix3 = ""

                                    Else

                                        MyPrefix3 = SAT_pre3.Text
                                        MyPostfix3 = SAT_pos3.Text

                                        Select Case EXPC003.SelectedIndex

                                            Case 1

                                                MyPropValue3 = myObjectProperties.name

                                            Case 2

                                                MyPropValue3 = myObjectProperties.Posnum

                                            Case 3

                                                MyPropValue3 = myObjectProperties.Article

                                            Case 4

                                                MyPropValue3 = myObjectProperties.Sendnum

                                            Case 5

                                                MyPropValue3 = materialname

                                            Case 6

                                                MyPropValue3 = Math.Round(myObjectProperties.Length, 0)

                                            Case 7

                                                MyPropValue3 = Math.Round(myObjectProperties.Height, 0)

                                            Case 8

                                                MyPropValue3 = myObjectProperties.TotalCount

                                        End Select

                                    End If

                                End If

                                'Dateiname wird erstellt aus Präfix, Variablenwert, Postfix
                                mDWG = MyPrefix1 & MyPropValue1 & MyPostfix1 & MyPrefix2 & MyPropValue2 & MyPostfix2 & MyPrefix3 & MyPropValue3 & MyPostfix3 & ".sat"

                                'SAT Datei mit dem Namen und dem benötigten Inhalt wird erstellt
                                'Er prüft ob die Datei existiert, falls eine gleich benannte Datei gefunden wird, wird die erste weiter verwendet

                                If Not System.IO.File.Exists(FilePath & "\" & mDWG) Then

                                    ' A loose part whose name matches a file already written,
                                    ' whether by a group or by an earlier run, is not written
                                    ' again.
                                    MscTL.CreateOneSatFile(singlesel, FilePath & "\" & mDWG)
                                    'Die Datei wird tatsächlich ausgegeben

                                Else

                                    'do nothing

                                End If

                                singlesel = Nothing

                            Next
                        End If


                    End If

                End If

                ' Reached after every mode. It is not reached after the early Exit Sub or after a
                ' failed path check, where the form is shown again instead.
                Me.Close()

            End If


        End If
    End Sub

    ''' <summary>
    ''' Closes the form without writing either temp file.
    ''' </summary>
    Private Sub SAT_abbrechen_Click(sender As Object, e As EventArgs) Handles EXPB002.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes a folder from the browser into SAT_Ordnerpfad and derives the export path SAT_pfad_txt
    ''' from it, with or without the drawing-name subfolder depending on EXPO003.
    ''' </summary>
    Private Sub SAT_pfad_Click(sender As Object, e As EventArgs) Handles SAT_pfad.Click

        FolderBrowserDialog1.ShowDialog()

        ' The dialog result is not read; only a non-empty SelectedPath is applied.
        If Not FolderBrowserDialog1.SelectedPath = "" Then

            SAT_Ordnerpfad.Text = FolderBrowserDialog1.SelectedPath

            If EXPO003.Checked = True Then

                ' A length of 3 is taken as a drive root such as "E:\", so the name is appended
                ' directly and gives "E:\Name". For "E:\Export" the text of SAT_slash goes in
                ' between.
                If Len(FolderBrowserDialog1.SelectedPath) = 3 Then

                    SAT_pfad_txt.Text = FolderBrowserDialog1.SelectedPath & SAT_Zeichnungsname.Text

                Else

                    SAT_pfad_txt.Text = FolderBrowserDialog1.SelectedPath & SAT_slash.Text & SAT_Zeichnungsname.Text

                End If

            Else

                ' Without EXPO003, files go straight into the chosen folder.
                SAT_pfad_txt.Text = FolderBrowserDialog1.SelectedPath

            End If

        Else

            'do nothing

        End If

    End Sub


    ''' <summary>
    ''' Keeps SAT_pfad_txt in step when EXPO003 is toggled after a folder has been chosen, using the
    ''' same drive-root rule as SAT_pfad_Click.
    ''' </summary>
    Private Sub EXPO003_CheckedChanged(sender As Object, e As EventArgs) Handles EXPO003.CheckedChanged

        ' The handler only acts when the text of EXPL005 reads as 1; CDbl raises
        ' InvalidCastException if that text is not numeric.
        If CDbl(EXPL005.Text) = 1 Then

            If EXPO003.Checked = True Then

                If SAT_Ordnerpfad.Text = "" Then

                    MsgBox(EXPL006.Text)
                    ' Unchecking here raises CheckedChanged again. With EXPL005 still 1, that
                    ' second call takes the unchecked branch and copies the empty SAT_Ordnerpfad
                    ' into SAT_pfad_txt.
                    EXPO003.Checked = False

                Else

                    ' A drive root such as "D:\" already ends in a backslash, as in SAT_pfad_Click.
                    If Len(SAT_Ordnerpfad.Text) <> 3 Then

                        SAT_pfad_txt.Text = SAT_Ordnerpfad.Text & SAT_slash.Text & SAT_Zeichnungsname.Text

                    Else

                        SAT_pfad_txt.Text = SAT_Ordnerpfad.Text & SAT_Zeichnungsname.Text

                    End If

                End If
            Else

                ' Unchecked: the export path falls back to the bare folder.
                SAT_pfad_txt.Text = SAT_Ordnerpfad.Text

            End If

        End If

    End Sub


    ''' <summary>
    ''' One-file mode needs no naming slots, so the part and group boxes are hidden and the
    ''' loose-part options are disabled. Nothing is done when the button is unchecked; the handler
    ''' of the mode being checked sets its own state.
    ''' </summary>
    Private Sub SAT_one_file_CheckedChanged(sender As Object, e As EventArgs) Handles EXPR001.CheckedChanged

        If EXPR001.Checked = True Then

            EXPG003.Enabled = False
            EXPO002.Enabled = False
            EXPO004.Enabled = False
            EXPG003.Visible = False
            EXPG004.Visible = False

            ' Turning AutoSize on lets the form fit the controls that are now visible. The extra
            ' 10 pixels add a margin, and turning AutoSize off again fixes that size. The same
            ' four steps follow every change of visibility in this class.
            Me.AutoSize = True
            Me.Height = Me.Height + 10
            Me.Width = Me.Width + 10
            Me.AutoSize = False

        End If

    End Sub


    ''' <summary>
    ''' Per-part mode: enables the part slots and disables the group box and the loose-part options.
    ''' </summary>
    Private Sub SAT_single_files_CheckedChanged(sender As Object, e As EventArgs) Handles EXPR002.CheckedChanged

        If EXPR002.Checked = True Then

            EXPO002.Enabled = False
            EXPO004.Enabled = False
            EXPG003.Enabled = True
            SAT_pre1.Enabled = True
            EXPC001.Enabled = True
            EXPC002.Enabled = True
            SAT_pos1.Enabled = True
            EXPG004.Enabled = False


            ' '-' in slot two disables the controls of slots two and three; otherwise '-' in slot
            ' three disables slot three's prefix and postfix.
            If EXPC002.Text = "-" Then

                SAT_pre2.Enabled = False
                SAT_pos2.Enabled = False
                EXPC003.Enabled = False
                SAT_pre3.Enabled = False
                SAT_pos3.Enabled = False

            Else

                SAT_pre2.Enabled = True
                EXPC003.Enabled = True

                If EXPC003.Text = "-" Then

                    SAT_pre3.Enabled = False
                    SAT_pos3.Enabled = False

                Else

                    SAT_pos3.Enabled = True

                End If

            End If

            ' Refreshes the preview before the form is resized, so the size fits the new text.
            SAT_vorschau.Text = PreviewSP()
            EXPG003.Visible = True
            EXPG004.Visible = True
            Me.AutoSize = True
            Me.Height = Me.Height + 10
            Me.Width = Me.Width + 10
            Me.AutoSize = False

        End If

        ' Runs on both check and uncheck, so the preview is refreshed either way.
        SAT_vorschau.Text = PreviewSP()
    End Sub


    ''' <summary>
    ''' Keeps the slot two and three controls in step with the slot two choice and refreshes the
    ''' preview.
    ''' </summary>
    Private Sub SAT_name2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EXPC002.SelectedIndexChanged

        ' '-' in slot two switches off slot three as well, matching how PreviewSP and the export
        ' ignore slot three in that case.
        If EXPC002.Text = "-" Then

            SAT_pre2.Enabled = False
            SAT_pos2.Enabled = False
            EXPC003.Enabled = False
            SAT_pre3.Enabled = False
            SAT_pos3.Enabled = False

        Else

            SAT_pre2.Enabled = True
            SAT_pos2.Enabled = True
            EXPC003.Enabled = True

            If EXPC003.Text = "-" Then

                SAT_pre3.Enabled = False
                SAT_pos3.Enabled = False

            Else

                SAT_pre3.Enabled = True
                SAT_pos3.Enabled = True

            End If

        End If

        SAT_vorschau.Text = PreviewSP()

    End Sub


    ''' <summary>
    ''' Only slot three depends on this choice; slot two's controls are left as they are.
    ''' </summary>
    Private Sub SAT_name3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EXPC003.SelectedIndexChanged

        If EXPC003.Text = "-" Then

            SAT_pre3.Enabled = False
            SAT_pos3.Enabled = False

        Else

            SAT_pre3.Enabled = True
            SAT_pos3.Enabled = True

        End If

        SAT_vorschau.Text = PreviewSP()

    End Sub


    ''' <summary>
    ''' One handler for all six part prefix and postfix boxes, since any edit changes the preview.
    ''' </summary>
    Private Sub SAT_pre1_TextChanged(sender As Object, e As EventArgs) Handles SAT_pre1.TextChanged, SAT_pos1.TextChanged, SAT_pre2.TextChanged, SAT_pos2.TextChanged, SAT_pre3.TextChanged, SAT_pos3.TextChanged
        SAT_vorschau.Text = PreviewSP()
    End Sub


    ''' <summary>
    ''' Group mode: enables the group slots and the loose-part options, applies the same '-' cascade
    ''' to the group slots, and shows both boxes. The part slots are enabled only when EXPO002 is
    ''' checked, because loose parts are named with them.
    ''' </summary>
    Private Sub SAT_single_files_BG_CheckedChanged(sender As Object, e As EventArgs) Handles EXPR003.CheckedChanged
        If EXPR003.Checked = True Then

            EXPO002.Enabled = True
            EXPO004.Enabled = True
            EXPG004.Enabled = True
            SAT_BGpre1.Enabled = True
            EXPC004.Enabled = True
            EXPC005.Enabled = True
            SAT_BGpos1.Enabled = True

            ' '-' in group slot two disables group slots two and three, as in
            ' SAT_BGname2_SelectedIndexChanged.
            If EXPC005.Text = "-" Then

                SAT_BGpre2.Enabled = False
                SAT_BGpos2.Enabled = False
                EXPC006.Enabled = False
                SAT_BGpre3.Enabled = False
                SAT_BGpos3.Enabled = False

            Else

                SAT_BGpre2.Enabled = True
                SAT_BGpos2.Enabled = True
                EXPC006.Enabled = True

                If EXPC006.Text = "-" Then

                    SAT_BGpre3.Enabled = False
                    SAT_BGpos3.Enabled = False

                Else

                    SAT_BGpre3.Enabled = True
                    SAT_BGpos3.Enabled = True

                End If

            End If

            SAT_BGvorschau.Text = PreviewGR()
            EXPG003.Visible = True
            EXPG004.Visible = True
            Me.AutoSize = True
            Me.Height = Me.Height + 10
            Me.Width = Me.Width + 10
            Me.AutoSize = False

            ' The part box takes part only when loose parts are exported.
            If EXPO002.Checked = True Then

                EXPG003.Enabled = True
                SAT_pre1.Enabled = True
                EXPC001.Enabled = True
                EXPC002.Enabled = True
                SAT_pos1.Enabled = True

                If EXPC002.Text = "-" Then

                    SAT_pre2.Enabled = False
                    SAT_pos2.Enabled = False
                    EXPC003.Enabled = False
                    SAT_pre3.Enabled = False
                    SAT_pos3.Enabled = False

                Else

                    SAT_pre2.Enabled = True
                    EXPC003.Enabled = True

                    If EXPC003.Text = "-" Then

                        SAT_pre3.Enabled = False
                        SAT_pos3.Enabled = False

                    Else

                        SAT_pos3.Enabled = True

                    End If

                End If


            Else

                ' With EXPO002 unchecked, the whole part box is disabled in one step, since no
                ' loose-part names are needed.
                EXPG003.Enabled = False

            End If


        End If
    End Sub

    Private Sub SAT_pfad_txt_Leave(sender As Object, e As EventArgs) Handles SAT_pfad_txt.Leave
    End Sub

    ''' <summary>
    ''' Sets the form's starting layout from whichever mode is checked when the form loads.
    ''' </summary>
    Private Sub EXP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Keeps the dialog above the AutoCAD window while it is open.
        Me.TopMost = True

        ' In one-file mode both naming boxes are hidden; any other mode shows them.
        If EXPR001.Checked = True Then

            EXPG003.Visible = False
            EXPG004.Visible = False

        Else

            EXPG003.Visible = True
            EXPG004.Visible = True

        End If

        ' Same AutoSize step as in the mode handlers, so the first layout fits the visible boxes.
        Me.AutoSize = True
        Me.Height = Me.Height + 10
        Me.Width = Me.Width + 10
        Me.AutoSize = False


    End Sub

    ''' <summary>
    ''' Handles both options but reads only EXPO002, so toggling EXPO004 reapplies the state that
    ''' EXPO002 already implies.
    ''' </summary>
    Private Sub SAT_single_files_BGandET_CheckedChanged(sender As Object, e As EventArgs) Handles EXPO002.CheckedChanged, EXPO004.CheckedChanged


        ' Enables the part slots for loose-part names, with the same '-' cascade as elsewhere.
        If EXPO002.Checked = True Then

            EXPG003.Enabled = True
            SAT_pre1.Enabled = True
            EXPC001.Enabled = True
            EXPC002.Enabled = True
            SAT_pos1.Enabled = True

            If EXPC002.Text = "-" Then

                SAT_pre2.Enabled = False
                SAT_pos2.Enabled = False
                EXPC003.Enabled = False
                SAT_pre3.Enabled = False
                SAT_pos3.Enabled = False

            Else

                SAT_pre2.Enabled = True
                SAT_pos2.Enabled = True
                EXPC003.Enabled = True


                If EXPC003.Text = "-" Then

                    SAT_pre3.Enabled = False
                    SAT_pos3.Enabled = False

                Else

                    SAT_pos3.Enabled = True

                End If

            End If
        Else

            ' Unchecked: the whole part box is disabled.
            EXPG003.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Group slot one has no '-' entry, so only the preview changes.
    ''' </summary>
    Private Sub SAT_BGname1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EXPC004.SelectedIndexChanged

        SAT_BGvorschau.Text = PreviewGR()

    End Sub

    ''' <summary>
    ''' Same cascade as the part slots: '-' in group slot two disables group slots two and three.
    ''' </summary>
    Private Sub SAT_BGname2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EXPC005.SelectedIndexChanged

        If EXPC005.Text = "-" Then

            SAT_BGpre2.Enabled = False
            SAT_BGpos2.Enabled = False
            EXPC006.Enabled = False
            SAT_BGpre3.Enabled = False
            SAT_BGpos3.Enabled = False

        Else

            SAT_BGpre2.Enabled = True
            SAT_BGpos2.Enabled = True
            EXPC006.Enabled = True

            If EXPC006.Text = "-" Then

                SAT_BGpre3.Enabled = False
                SAT_BGpos3.Enabled = False

            Else

                SAT_BGpre3.Enabled = True
                SAT_BGpos3.Enabled = True

            End If

        End If

        SAT_BGvorschau.Text = PreviewGR()

    End Sub

    ''' <summary>
    ''' Only group slot three's prefix and postfix depend on this choice.
    ''' </summary>
    Private Sub SAT_BGname3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EXPC006.SelectedIndexChanged

        If EXPC006.Text = "-" Then

            SAT_BGpre3.Enabled = False
            SAT_BGpos3.Enabled = False

        Else

            SAT_BGpre3.Enabled = True
            SAT_BGpos3.Enabled = True

        End If

        SAT_BGvorschau.Text = PreviewGR()


    End Sub

    ''' <summary>
    ''' One handler for all six group prefix and postfix boxes.
    ''' </summary>
    Private Sub SAT_BGpre1_TextChanged(sender As Object, e As EventArgs) Handles SAT_BGpre1.TextChanged, SAT_BGpos1.TextChanged, SAT_BGpre2.TextChanged, SAT_BGpos2.TextChanged, SAT_BGpre3.TextChanged, SAT_BGpos3.TextChanged

        SAT_BGvorschau.Text = PreviewGR()

    End Sub

    ''' <summary>
    ''' Part slot one has no '-' entry, so only the preview changes.
    ''' </summary>
    Private Sub SAT_name1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles EXPC001.SelectedIndexChanged
        SAT_vorschau.Text = PreviewSP()
    End Sub


    ''' <summary>
    ''' One sortable entry per group main part. Array.Sort uses CompareTo to order the entries by
    ''' numeric posnum, and the handle text finds the main part again after sorting.
    ''' </summary>
    Public Structure PsdGroupData : Implements IComparable

        ''' <summary>
        ''' The number read from the group Posnum; 0 when the Posnum is empty or starts with no
        ''' digit.
        ''' </summary>
        Public mGroupPosnum As Double
        ''' <summary>
        ''' The main part handle as text; Nothing in entries that were never filled.
        ''' </summary>
        Public mMainPartHandle As String

        ''' <summary>
        ''' Compares by mGroupPosnum only; the handle has no effect on the order.
        ''' </summary>
        Public Function CompareTo(ByVal o As Object) As Integer Implements IComparable.CompareTo

            ' Wenn o = Nothing geliefert wird, liefert CType(o, PsdGroupData)
            ' eine PsdGroupData-Struktur, in der alle Werde ihren Standardwert haben.
            Dim other As PsdGroupData

            ' Nothing, or a value of any other type, fails this test and raises ArgumentException.
            ' The elements of a PsdGroupData array are structures, so the sort never passes
            ' Nothing.
            If TypeOf (o) Is PsdGroupData Then
                other = CType(o, PsdGroupData)
            Else
                Throw New ArgumentException("o muss vom Typ 'PsdGroupData'sein, ist aber vom Typ '" & TypeName(o) & "'.")
            End If

            ' Ascending order: with this entry at 3 and the other at 12, the result is -1, so 3
            ' sorts first. Equal numbers give 0.
            If other.mGroupPosnum = Me.mGroupPosnum Then
                CompareTo = 0
            ElseIf other.mGroupPosnum < Me.mGroupPosnum Then
                CompareTo = 1
            Else
                CompareTo = -1
            End If

        End Function 'CompareTo

        ''' <summary>
        ''' The posnum, a space, then the handle text; for example 12 followed by the handle.
        ''' </summary>
        Public Overrides Function ToString() As String
            ToString = Me.mGroupPosnum & " " & Me.mMainPartHandle
        End Function

    End Structure

End Class
End Namespace
