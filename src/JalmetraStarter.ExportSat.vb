' Builds and shows the SAT export dialog, registers AutoCAD commands that open the
' search-and-replace dialog or the settings, and holds a helper that writes a registry value.
' Export_SAT first flattens the dialog's controls into one list and labels them from key=value
' lines in the resource file. It then restores their saved enabled, checked, selected and text
' states from a temp file and the window position from a second temp file. Last, it derives the
' output path from the active drawing's name, fills the preview, hides helper fields and shows the
' form modelessly.
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.Windows

Imports System
Imports Autodesk.AutoCAD.Interop

Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements IExtensionApplication

    Sub Export_SAT()

        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument

        Dim Form As EXPH001 = New EXPH001

        ' EXPL005 holds 0 while the form is being filled and is set to 1 only after it is shown.
        Form.EXPL005.Text = 0

        ' Gathers the form's top-level controls plus the direct children of the four containers
        ' into one list. Controls nested any deeper are not reached by either restore loop below.
        Dim FormCtrls As ArrayList = New ArrayList
        For Each ctrl As Control In Form.Controls
            FormCtrls.Add(ctrl)
        Next
        For Each ctrl As Control In Form.EXPG001.Controls
            FormCtrls.Add(ctrl)
        Next
        For Each ctrl As Control In Form.EXPG002.Controls
            FormCtrls.Add(ctrl)
        Next
        For Each ctrl As Control In Form.EXPG003.Controls
            FormCtrls.Add(ctrl)
        Next
        For Each ctrl As Control In Form.EXPG004.Controls
            FormCtrls.Add(ctrl)
        Next

        ' This pass must run before the temp-file pass, because ComboBox items are added here and
        ' the saved SelectedIndex values below index into them.
        If File.Exists(PSTResourceFile()) Then
            Dim lineCounter As Long = 0
            Dim fileLines As String() = File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default)
            Do Until lineCounter > fileLines.Length - 1
                ' Only lines starting with "EXP" are used. Their first 7 characters are the key,
                ' compared exactly with the form's Name and each control's Name.
                If Left(fileLines(lineCounter), 3) = "EXP" Then

                    If Form.Name = Left(fileLines(lineCounter), 7) Then
                        ' The value is the text after the first "=", at most 299 characters: for
                        ' "EXPL001=Pfad" the "=" is at position 8, so Mid gives "=Pfad" and Right
                        ' drops the leading "=" to give "Pfad".
                        Form.Text = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300)) - 1)
                    End If

                    For Each ctrl As Control In FormCtrls

                        ' Type checks use exact types, so a control of a derived class matches
                        ' none of these branches.
                        If ctrl.GetType Is GetType(Label) Then
                            If ctrl.Name = Left(fileLines(lineCounter), 7) Then
                                ctrl.Text = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300)) - 1)
                            End If
                        ElseIf ctrl.GetType Is GetType(Button) Then
                            If ctrl.Name = Left(fileLines(lineCounter), 7) Then
                                ctrl.Text = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300)) - 1)
                            End If
                        ElseIf ctrl.GetType Is GetType(TabPage) Then
                            If ctrl.Name = Left(fileLines(lineCounter), 7) Then
                                ctrl.Text = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300)) - 1)
                            End If
                        ElseIf ctrl.GetType Is GetType(CheckBox) Then
                            If ctrl.Name = Left(fileLines(lineCounter), 7) Then
                                ctrl.Text = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300)) - 1)
                            End If
                        ElseIf ctrl.GetType Is GetType(RadioButton) Then
                            If ctrl.Name = Left(fileLines(lineCounter), 7) Then
                                ctrl.Text = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300)) - 1)
                            End If
                        ElseIf ctrl.GetType Is GetType(GroupBox) Then
                            If ctrl.Name = Left(fileLines(lineCounter), 7) Then
                                ctrl.Text = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300)) - 1)
                            End If
                        ElseIf ctrl.GetType Is GetType(ComboBox) Then
                            If ctrl.Name = Left(fileLines(lineCounter), 7) Then
                                Dim CTRL2 As ComboBox = ctrl
                                ' Every matching line adds one item, so a key repeated in the file
                                ' builds the list in file order.
                                CTRL2.Items.Add(Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 300)) - 1))
                            End If
                        End If

                    Next

                End If
                lineCounter = lineCounter + 1
            Loop
        Else

        End If


        Dim CTRLSDependentDataFilePath As String = PSTTempPath() & "\PST_Export_SAT.tmp"

        If File.Exists(CTRLSDependentDataFilePath) Then
            Dim lineCounter As Long = 0
            Dim fileLines As String() = File.ReadAllLines(CTRLSDependentDataFilePath, System.Text.Encoding.Default)
            Do Until lineCounter > fileLines.Length - 1
                For Each ctrl As Control In FormCtrls
                    ' The key is the line minus its "=" part. For "EXPC001ena=False" the key
                    ' "EXPC001ena" matches control EXPC001, whatever its type, and sets Enabled.
                    ' Any value other than exactly "True" disables it.
                    If ctrl.Name & "ena" = Left(fileLines(lineCounter), Len(fileLines(lineCounter)) - Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 100))) Then
                        If Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10)) - 1) = "True" Then
                            ctrl.Enabled = True
                        Else
                            ctrl.Enabled = False
                        End If
                    End If
                    ' Suffixes choose the property: "che" sets Checked, "ind" sets SelectedIndex
                    ' and "txt" sets Text. The value string is converted implicitly, e.g. "True"
                    ' to Boolean or "2" to Integer.
                    If ctrl.GetType Is GetType(CheckBox) Then
                        If ctrl.Name & "che" = Left(fileLines(lineCounter), Len(fileLines(lineCounter)) - Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 100))) Then
                            Dim CTRL2 As CheckBox = ctrl
                            ' Only up to 9 characters after "=" are read here and in the other
                            ' "che" and "ind" branches.
                            CTRL2.Checked = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10)) - 1)
                        End If
                    ElseIf ctrl.GetType Is GetType(RadioButton) Then
                        If ctrl.Name & "che" = Left(fileLines(lineCounter), Len(fileLines(lineCounter)) - Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 100))) Then
                            Dim CTRL2 As RadioButton = ctrl
                            CTRL2.Checked = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10)) - 1)
                        End If
                    ElseIf ctrl.GetType Is GetType(ComboBox) Then
                        If ctrl.Name & "ind" = Left(fileLines(lineCounter), Len(fileLines(lineCounter)) - Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 100))) Then
                            Dim CTRL2 As ComboBox = ctrl
                            CTRL2.SelectedIndex = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10)) - 1)
                        End If
                    ElseIf ctrl.GetType Is GetType(TextBox) Then
                        ' Unlike the other branches, TextBox values are taken without a length
                        ' cap, so long paths are restored whole.
                        If ctrl.Name & "txt" = Left(fileLines(lineCounter), Len(fileLines(lineCounter)) - Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "=")))) Then
                            ctrl.Text = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "=")), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="))) - 1)
                        End If
                    ElseIf ctrl.GetType Is GetType(TabControl) Then
                        If ctrl.Name & "ind" = Left(fileLines(lineCounter), Len(fileLines(lineCounter)) - Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 100))) Then
                            Dim CTRL2 As TabControl = ctrl
                            CTRL2.SelectedIndex = Right(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10), Len(Mid(fileLines(lineCounter), InStr(fileLines(lineCounter), "="), 10)) - 1)
                        End If
                    End If
                Next
                lineCounter = lineCounter + 1
            Loop
        Else

        End If

        'Fenstereinstellungen laden////////////////////////
        Dim WNDCFG_File_PATH As String = PSTTempPath() & "\PST_Export_SAT_WndCfg.tmp"
        ' Defaults to centering on the primary screen's working area: with a width of 1920 and a
        ' form 600 wide, PosX = 960 - 300 = 660.
        Dim PosX As Long = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - Form.Width / 2
        Dim PosY As Long = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - Form.Height / 2
        ' When the window file exists, its first line replaces PosX and its second replaces PosY.
        If System.IO.File.Exists(WNDCFG_File_PATH) Then
            Dim STR_WNDCFG_Reader As String() = System.IO.File.ReadAllLines(WNDCFG_File_PATH, System.Text.Encoding.Default)
            PosX = STR_WNDCFG_Reader(0)
            PosY = STR_WNDCFG_Reader(1)
        End If

        Dim FNWoExt As String = Path.GetFileNameWithoutExtension(Application.DocumentManager.MdiActiveDocument.Name)


        Form.SAT_Zeichnungsname.Text = FNWoExt
        ' With EXPO003 checked, the path is the folder plus the drawing name. With it unchecked,
        ' the path is just the folder.
        If Form.EXPO003.Checked Then
            If Not Form.SAT_Ordnerpfad.Text = "" Then
                ' A 3-character folder such as "C:\" already ends in a separator, so the name is
                ' appended directly. Other folders get SAT_slash's text in between.
                If Len(Form.SAT_Ordnerpfad.Text) = 3 Then
                    Form.SAT_pfad_txt.Text = Form.SAT_Ordnerpfad.Text & FNWoExt
                Else
                    Form.SAT_pfad_txt.Text = Form.SAT_Ordnerpfad.Text & Form.SAT_slash.Text & FNWoExt
                End If
            End If
        Else
            Form.SAT_pfad_txt.Text = Form.SAT_Ordnerpfad.Text
        End If

        ' The preview is computed only after the path text box has been set, since it is derived
        ' from the form's current state.
        Form.SAT_vorschau.Text = Form.PreviewSP()

        ' These fields stay populated but hidden, so code in the form can still read the folder,
        ' drawing name and separator from them.
        Form.SAT_Ordnerpfad.Visible = False
        Form.SAT_Zeichnungsname.Visible = False
        Form.EXPL003.Visible = False
        Form.SAT_slash.Visible = False
        Form.EXPL004.Visible = False
        Form.EXPL006.Visible = False
        Form.EXPL007.Visible = False
        Form.EXPL005.Visible = False

        Form.Show()
        ' The position is applied after Show, so the saved or centered values are set on the
        ' window once it is displayed.
        Form.Left = PosX
        Form.Top = PosY
        Form.EXPL005.Text = 1
        Form.BringToFront()
    End Sub

    ''' <summary>
    ''' This command and PST_Search_And_Replace open the same dialog under two names.
    ''' </summary>
    <CommandMethod("PSW_Suchen_Und_Ersetzen")>
    Public Sub PSW_Suchen_Und_Ersetzen()
        Search_And_Replace()
    End Sub

    <CommandMethod("PST_Search_And_Replace")>
    Public Sub PST_Search_And_Replace()
        Search_And_Replace()
    End Sub

    Public Sub Search_And_Replace()

        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument

        Dim Form As SARH001 = New SARH001
        ' A new modeless instance is created on each call, so repeated commands open separate
        ' windows.
        Form.Show()
        Form.BringToFront()

    End Sub

    <CommandMethod("PSW_Einstellungen")>
    Public Sub PSW_Einstellungen()
        Einstellungen()

    End Sub

    ''' <summary>
    ''' Writes through the late-bound WScript.Shell COM object, with i_Type defaulting to a string
    ''' value (REG_SZ).
    ''' </summary>
    Sub RegKeySave(ByVal i_RegKey As String, ByVal i_Value As String, Optional ByVal i_Type As String = "REG_SZ")
        With CreateObject("WScript.Shell")
            .RegWrite(i_RegKey, i_Value, i_Type)
        End With
    End Sub

End Class

End Namespace
