' Registers AutoCAD commands in pairs, each pair calling one shared routine: a single-part pick
' test, opening a group-repositioning window, preparing and showing a visibility window, summing
' the weight and length of selected ProStructures objects, and a processing dialog. The visibility
' and weight routines first scan a resource text file whose lines hold a key before "=" and a text
' after it, and let matching keys replace built-in captions or defaults. The visibility routine
' then applies enabled, checked and text states from a temp file and a saved window position from
' a second temp file before showing the window. The weight routine reads each selected object's
' properties, sorts it into buckets by its numeric object type, and reports counts, weights and
' total length in one message box.
Option Strict Off
Imports System.Runtime.InteropServices
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Property
Imports BE = Bentley.ProStructures.Assignment
Namespace ProSteelTools
Partial Public Class JalmetraStarter

    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

    '-43

    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_test")>
    Public Sub PSW_test()
        Test()
    End Sub
    ''' <summary>
    ''' PSW_test and PST_test are two command names for the same routine, so changing Test changes
    ''' both.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_test")>
    Public Sub PST_test()
        Test()
    End Sub
#Region "ausgelegt PSW_test"
    ''' <summary>
    ''' Reads the picked part's properties twice: once straight from the picked handle, then again
    ''' from that handle after a round trip through a string and Long.Parse. For a pick of 4711,
    ''' both reads use 4711 and the same name is shown twice.
    ''' </summary>
    Sub Test()
        Dim aSelection As New Bentley.ProStructures.Drawing.PsSelection
        Dim ClassMgr As New Bentley.ProStructures.Assignment.PsDisplayClassManager

        'den handle eines profils definieren um die form abzufragen:
        Dim sHandleProfil&
        Dim sHandleProfilGekürzt$ = String.Empty
        Dim aObj&
        Dim aSelectionProfil1 As New Bentley.ProStructures.Drawing.PsSelection
        Dim aProfilProperty As New Bentley.ProStructures.Property.PsObjectProperties

        'das profil abholen
        Dim sFrage3$ = GetPSTResources().SelectPart
        sHandleProfil = aSelectionProfil1.PickObject(sFrage3)
        ' A returned handle of 0 is treated as no pick, so the string stays empty and the sub
        ' leaves at the empty check below.
        If Not (sHandleProfil = 0) Then

            'properties auslesen:
            aProfilProperty.readFrom(sHandleProfil)

            MessageBox.Show(aProfilProperty.Name)
            sHandleProfilGekürzt = sHandleProfil.ToString

        End If

        If sHandleProfilGekürzt.Contains(")") = True Then
            sHandleProfilGekürzt = sHandleProfilGekürzt.Replace(")", String.Empty)

        End If
        If sHandleProfilGekürzt.Contains("(") = True Then
            sHandleProfilGekürzt = sHandleProfilGekürzt.Replace("(", String.Empty)

        End If
        ' Keeps Long.Parse from ever seeing an empty string, which would throw a FormatException.
        If sHandleProfilGekürzt = String.Empty Then Exit Sub
        aObj = Long.Parse(sHandleProfilGekürzt)
        aProfilProperty.readFrom(aObj)

        MessageBox.Show(aProfilProperty.Name)
    End Sub
#End Region

    '-42
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_GruppenNeuPositionieren")>
    Public Sub PSW_GruppenNeuPositionieren()
        GroupReposition()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_GroupReposition")>
    Public Sub PST_GroupReposition()
        GroupReposition()
    End Sub
    ''' <summary>
    ''' Creates a new GRPH001 on every call and shows it modelessly, so Show returns at once and
    ''' repeated commands open further instances.
    ''' </summary>
    Sub GroupReposition()

        'Fenster vorbereiten:
        Dim winGrp As New GRPH001

        winGrp.Show()
        winGrp.BringToFront()
    End Sub
#Region "ausgelegt PSW_GruppenNeuPositionieren"

#End Region

    '-41
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Alles_anzeigen")>
    Public Sub PSW_Alles_anzeigen()
        Alles_anzeigen()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_show_all")>
    Public Sub PST_show_all()
        Alles_anzeigen()
    End Sub
    ''' <summary>
    ''' Builds a new SALH001, captions its controls from the resource file, applies saved states
    ''' from the temp file, then shows it at a saved or centred position.
    ''' </summary>
    Sub Alles_anzeigen()

        'Sichtbarkeit der Bauteile regeln

        'Fenster vorbereiten:
        Dim winUstr As New SALH001

        '###########################################################################################################

        'zuerst einen Abgleich von settings und wirklichen sichtbarkeiten
        'Die Reihenfolge der Dinge ist sehr wichtig


        'Deklaration einer Variable, die die Werte aller Bauteile behält und alle Elemente listet
        Dim arrayKomponentenDef As New ArrayList

        'Füllung:
        For Each x As Control In winUstr.Controls
            ' Collects the form's top-level controls plus the direct children of SALG001 and
            ' SALG002. Controls nested deeper are not in the list, so the name lookups below
            ' cannot reach them.
            arrayKomponentenDef.Add(x)
        Next x
        For Each x As Control In winUstr.SALG001.Controls
            arrayKomponentenDef.Add(x)
        Next x
        For Each x As Control In winUstr.SALG002.Controls
            arrayKomponentenDef.Add(x)
        Next x

        'Die Definitionen auslesen aus der Resources textdatei
        If System.IO.File.Exists(PSTResourceFile) Then
            Dim rFNum& = 0
            Dim rLine$()

            ' Reads the whole file at once using the system's default encoding, so the file must
            ' be saved in that encoding for umlauts to come through.
            rLine = System.IO.File.ReadAllLines(PSTResourceFile, System.Text.Encoding.Default)

            Do While Not rFNum > rLine.Length - 1

                ' Only lines starting with "SAL" are used, and their first seven characters are
                ' the key compared with control names. A line "SALB003=Show all" thus targets a
                ' control named SALB003.
                If Left(rLine(rFNum), 3) = "SAL" Then

                    If winUstr.Name = Left(rLine(rFNum), 7) Then
                        ' Mid from the position of "=" takes up to 300 characters including the
                        ' "=", and Right drops that first character. "SALB003=Show all" therefore
                        ' gives "Show all". A matching line with no "=" makes InStr return 0, and
                        ' Mid with start 0 throws.
                        winUstr.Text = Right(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300), Len(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300)) - 1)
                    End If

                    'Suche nach dem Steuerelement, das den Text bekommen soll
                    For Each x As Control In arrayKomponentenDef
                        ' The type test is exact, so subclasses of these six control types get no
                        ' caption. Other types, such as TextBox, are skipped as well.
                        If x.GetType() Is GetType(Label) Then
                            If x.Name = Left(rLine(rFNum), 7) Then
                                x.Text = Right(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300), Len(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300)) - 1)
                            End If
                        ElseIf x.GetType() Is GetType(Button) Then
                            If x.Name = Left(rLine(rFNum), 7) Then
                                x.Text = Right(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300), Len(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300)) - 1)
                            End If
                        ElseIf x.GetType() Is GetType(TabPage) Then
                            If x.Name = Left(rLine(rFNum), 7) Then
                                x.Text = Right(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300), Len(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300)) - 1)
                            End If
                        ElseIf x.GetType() Is GetType(CheckBox) Then
                            If x.Name = Left(rLine(rFNum), 7) Then
                                x.Text = Right(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300), Len(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300)) - 1)
                            End If
                        ElseIf x.GetType() Is GetType(RadioButton) Then
                            If x.Name = Left(rLine(rFNum), 7) Then
                                x.Text = Right(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300), Len(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300)) - 1)
                            End If
                        ElseIf x.GetType() Is GetType(GroupBox) Then
                            If x.Name = Left(rLine(rFNum), 7) Then
                                x.Text = Right(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300), Len(Mid(rLine(rFNum), InStr(rLine(rFNum), "="), 300)) - 1)
                            End If

                        End If

                    Next x
                End If

                rFNum = rFNum + 1
            Loop


        End If

        '###########################################################################################################

        ''Die die newSettings auslesen aus der tmp textdatei
        Dim settledFor$ = PSTTempPath() & "\PST_Sichtbarkeit.tmp"
        ' Each temp line has the form control name plus suffix, then "=", then a value. The suffix
        ' "ena" sets Enabled, "che" sets Checked and "txt" sets Text.
        If System.IO.File.Exists(settledFor) Then
            Dim sFNum& = 0
            Dim sLine$()

            sLine = System.IO.File.ReadAllLines(settledFor, System.Text.Encoding.Default)

            Do While Not sFNum > sLine.Length - 1

                'da elemente weder checkbox noch textbox sein können, egal
                For Each x As Control In arrayKomponentenDef
                    ' The key is the line minus everything from "=", so "SALC001ena=False" gives
                    ' "SALC001ena". Its value is read from a 10-character Mid ("=False") with the
                    ' "=" dropped. Any value other than exactly "True" disables the control.
                    If x.Name + "ena" = Left(sLine(sFNum), Len(sLine(sFNum)) - Len(Mid(sLine(sFNum), InStr(sLine(sFNum), "="), 100))) Then
                        If Right(Mid(sLine(sFNum), InStr(sLine(sFNum), "="), 10), Len(Mid(sLine(sFNum), InStr(sLine(sFNum), "="), 10)) - 1) = "True" Then
                            x.Enabled = True
                        Else
                            x.Enabled = False
                        End If

                    End If

                    'Checkboxen aktualisieren:
                    If x.GetType() Is GetType(CheckBox) Then
                        ' The implicit narrowing from Control to CheckBox compiles only because
                        ' Option Strict is Off. It is safe here because the exact type was just
                        ' checked.
                        Dim chBox As CheckBox = x
                        If x.Name + "che" = Left(sLine(sFNum), Len(sLine(sFNum)) - Len(Mid(sLine(sFNum), InStr(sLine(sFNum), "="), 100))) Then
                            ' The string "True" or "False" is converted to Boolean at run time.
                            ' Text that cannot be converted throws InvalidCastException.
                            chBox.Checked = Right(Mid(sLine(sFNum), InStr(sLine(sFNum), "="), 10), Len(Mid(sLine(sFNum), InStr(sLine(sFNum), "="), 10)) - 1)
                        End If
                        'Textboxen aktualiseren:
                    ElseIf x.GetType() Is GetType(TextBox) Then
                        ' Same key rule with the suffix "txt", but Mid has no length limit, so the
                        ' key is correct however long the value is.
                        If x.Name + "txt" = Left(sLine(sFNum), Len(sLine(sFNum)) - Len(Mid(sLine(sFNum), InStr(sLine(sFNum), "=")))) Then
                            ' The whole text after "=" reaches the text box.
                            x.Text = Right(Mid(sLine(sFNum), InStr(sLine(sFNum), "=")), Len(Mid(sLine(sFNum), InStr(sLine(sFNum), "="))) - 1)
                        End If

                    End If
                Next x

                sFNum = sFNum + 1
            Loop

        End If

        Dim settledForWndCfg$ = PSTTempPath() & "\PST_Sichtbarkeit_WndCfg.tmp"

        Dim posX&
        Dim posY&

        'fensterposition
        posX = (Screen.PrimaryScreen.WorkingArea.Width / 2 - winUstr.Width / 2)
        ' The default position centres the form on the primary working area. For example, 1920
        ' wide minus half of a 600-pixel form gives 660; the Double result is rounded when stored
        ' in the Long.
        posY = (Screen.PrimaryScreen.WorkingArea.Height / 2 - winUstr.Height / 2)

        Dim rLineWndCfg$()

        If System.IO.File.Exists(settledForWndCfg) Then
            rLineWndCfg = System.IO.File.ReadAllLines(settledForWndCfg, System.Text.Encoding.Default)
            ' The first line is X and the second is Y, each converted implicitly from string to
            ' Long. A file with fewer than two lines throws IndexOutOfRangeException, and
            ' non-numeric text throws InvalidCastException.
            posX = rLineWndCfg(0)
            posY = rLineWndCfg(1)
        End If


        ' Left and Top are set after Show, so the saved or centred position wins over any start
        ' position the form applies while it opens.
        winUstr.Show()

        winUstr.Left = posX
        winUstr.Top = posY

        winUstr.AutoSize = True

        winUstr.BringToFront()
    End Sub
#Region "ausgelegt PSW_Alles_anzeigen"

#End Region

    '-40
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Gewicht")>
    Public Sub PSW_Gewicht()
        Weight()

    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Weight")>
    Public Sub PST_Weight()
        Weight()
    End Sub
    ''' <summary>
    ''' Counts and sums the selected ProStructures objects by type and shows the totals in one
    ''' message box with texts from the resource file.
    ''' </summary>
    Sub Weight()
        Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document
        acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        ' These German texts are the fallbacks used when the resource file or a key in it is
        ' missing.
        Dim acText1 As String = " Bauteile ausgewertet"
        Dim acText2a As String = "Gesamtgewicht beträgt:  "
        Dim acText2b As String = "kg"
        Dim acText3a As String = "Gesamtgewicht ohne Schrauben beträgt: "
        Dim acText3b As String = "Gesamtgewicht der Schrauben ("
        Dim acText3c As String = ") beträgt: "
        Dim acText3d As String = "kg                  "
        Dim acText4a As String = "Gesamtlänge aller gewählten Profile beträgt: "
        Dim acText4b As String = "m"

        Dim acTitel As String = "ProSteelTools Gewichtsermittlung"

        Dim acP&

        '' Text aus resources holen
        Dim datei$ = PSTResourceFile()
        If System.IO.File.Exists(datei) Then

            Dim fNum& = 0
            Dim fc$()

            fc = System.IO.File.ReadAllLines(datei, System.Text.Encoding.Default)
            Do While Not fNum > fc.Length - 1

                ' Every line is tested against all ten keys WEGM001 to WEGM010, so a key that
                ' appears more than once takes its last value. The text after "=" is cut the same
                ' way, at most 299 characters.
                If Left(fc(fNum), 7) = "WEGM001" Then                                               'Begriff 1
                    acText1 = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If

                If Left(fc(fNum), 7) = "WEGM002" Then                                               'Begriff 2
                    acText2a = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If

                If Left(fc(fNum), 7) = "WEGM003" Then                                               'Masseinheiten
                    acText2b = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If

                If Left(fc(fNum), 7) = "WEGM004" Then                                               'Begriff 3
                    acText3a = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If

                If Left(fc(fNum), 7) = "WEGM005" Then
                    acText3b = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If

                If Left(fc(fNum), 7) = "WEGM006" Then
                    acText3c = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If

                If Left(fc(fNum), 7) = "WEGM007" Then
                    acText3d = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If

                If Left(fc(fNum), 7) = "WEGM008" Then
                    acText4a = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If

                If Left(fc(fNum), 7) = "WEGM009" Then
                    acText4b = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If


                If Left(fc(fNum), 7) = "WEGM010" Then
                    acTitel = Right(Mid(fc(fNum), InStr(fc(fNum), "="), 300), Len(Mid(fc(fNum), InStr(fc(fNum), "="), 300)) - 1)
                End If


                fNum = fNum + 1
            Loop
        End If

        Dim aPf As New Bentley.ProStructures.Drawing.PsSelection
        Dim aAntwort&
        Dim aI&                     'schleifenzähler

        Dim aZSB&                   'zählvariable für bauteile
        Dim aZSSB&                  'zählvariable für schraubenbauteile

        Dim aGew#               'gewicht
        Dim aGew1#               'gesamtgewicht
        Dim aGew2#               'gewicht der nur schrauben
        Dim aLen#

        aZSB = 0
        aZSSB = 0
        aGew = 0
        aGew1 = 0
        aGew2 = 0
        aLen = 0

        Dim acPstObjProperty As New Bentley.ProStructures.Property.PsObjectProperties

        ' gewählte Objekte filtern, in dem Fall alle Objekte zulassen
        aPf.SetSelectionFilter(0)

        'Objekte auswählen
        aAntwort = aPf.SelectObjects(GetPSTResources().Selection)

        ' The application object is needed only to read the global setting that decides what an
        ' empty selection means.
        Dim acPstApplication As New Bentley.ProStructures.CadSystem.PsApplication

        ' A result of 0 is treated as an empty selection: either all objects are selected instead,
        ' or a cancel message is written and nothing is reported.
        If aAntwort = 0 Then
            If acPstApplication.GlobalSettings.EnableReturnForAll Then
                aAntwort = aPf.SelectAllObjects()
            Else
                acDoc.Editor.WriteMessage(vbNewLine & GetPSTResources().Cancel & vbNewLine)
                Exit Sub
            End If
        End If

        If aAntwort > 0 Then
            For aI = 0 To aPf.ObjectCount - 1
                ' A single properties object is reused for every selected handle; readFrom
                ' replaces its values each time.
                acP = aPf.SelectedObject(aI)

                acPstObjProperty.readFrom(acP)

                ' Types in the first evaluated group add to the part count, length and weight.
                ' Types 2, 33 and 34 add count and weight but no length. Type 3 is counted and
                ' weighed separately. Types 4, 32 and 111 add weight only. The excluded list and
                ' any type not listed contribute nothing.
                Select Case acPstObjProperty.ObjectType

                    Case 5, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 30, 31
                        'nicht ausgewertet

                    Case 0, 1, 6, 7, 8, 9, 10, 11, 26, 27, 28, 29, 35, 36, 37
                        aZSB = aZSB + 1
                        aLen = aLen + acPstObjProperty.Length
                        aGew = aGew + acPstObjProperty.Weight

                    Case 2, 33, 34
                        aZSB = aZSB + 1
                        aGew = aGew + acPstObjProperty.Weight

                    Case 3
                        'Schrauben
                        aZSSB = aZSSB + 1
                        aGew2 = aGew2 + acPstObjProperty.Weight

                    Case 4, 32, 111
                        aGew = aGew + acPstObjProperty.Weight

                End Select

            Next aI
        End If

        ' The total is the non-bolt weight plus the bolt weight, so the three weight lines in the
        ' report stay consistent.
        aGew1 = aGew + aGew2

        ' The count shown is parts plus bolts, so weight-only types 4, 32 and 111 are weighed but
        ' not counted. Length is divided by 1000; for example 2500 plus 3500 gives "6.0" with unit
        ' acText4b. Format "0.0" uses the current culture's decimal separator.
        MsgBox((aZSB + aZSSB) & acText1 & vbCrLf & vbCrLf _
        & acText2a & aGew1.ToString("0.0") & acText2b & vbCrLf & vbCrLf _
        & acText3a & aGew.ToString("0.0") & acText2b & vbCrLf & vbCrLf _
        & acText3b & aZSSB & acText3c & aGew2.ToString("0.0") & acText3d & vbCrLf & vbCrLf _
        & acText4a & (aLen / 1000).ToString("0.0") & acText4b, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, acTitel)

    End Sub
#Region "ausgelegt PSW_Gewicht"


#End Region

    '-39
    <Autodesk.AutoCAD.Runtime.CommandMethod("PSW_Bearbeitung_Dialog")>
    Public Sub PSW_Bearbeitung_Dialog()
        ' PSW_Bearbeitung_Dialog and PST_Modifications_Dialog both route to Bearbeitung_Dialog.
        Bearbeitung_Dialog()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("PST_Modifications_Dialog")>
    Public Sub PST_Modifications_Dialog()
        Bearbeitung_Dialog()
    End Sub
#Region "ausgelegt PSW_Bearbeitung_Dialog"

#End Region

End Class
End Namespace
