' Implements a ProStructures dialog that first records the state of its controls and its screen
' position in two files in the ProStructures temp folder. It then prompts for a selection and
' applies the chosen display settings to every selected object. The OK handler runs these steps in
' order: snapshot controls, save the window position, hide the form, select, apply properties per
' object, rebuild shape bodies, close. updateDialog keeps GroupBox1's visibility and LAYO010's
' enabled state and caption in step with the checkboxes. It runs on load and whenever LAYO001,
' LAYO009 or LAYO010 changes.
Imports System.IO
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD

Imports Bentley.ProStructures
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Entity
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.Steel
Imports Bentley.ProStructures.Steel.Shape
Imports Bentley.ProStructures.Steel.Primitive
Imports Bentley.ProStructures.Modification.Edit

Namespace ProSteelTools
Public Class LAYH001

    ''' <summary>
    ''' Creates a new PsApplication on every call and returns its TempPath(True). Both temp file
    ''' paths in the OK handler are built by appending a backslash and a file name to this value.
    ''' </summary>
    Public Function PSTempPath() As String
        Dim oPS As PsApplication = New PsApplication
        Return oPS.GlobalSettings.TempPath(True)
    End Function
    ''' <summary>
    ''' Closes the dialog without writing either temp file and without touching any drawing object.
    ''' </summary>
    Private Sub Da_Abbrechen_Click(sender As Object, e As EventArgs) Handles LAYB002.Click
        Close()

    End Sub
    Private Sub Da_Ok_Click(sender As Object, e As EventArgs) Handles LAYB001.Click

        Dim s As String = ""
        Dim TempFile As String = PSTempPath() + "\PST_Layout.tmp"
        Dim Ctrl As Control
        ' Collects the form's direct children first, then GroupBox1's children. GroupBox1 is
        ' itself a direct child, so its enabled state is written too. Controls nested inside any
        ' other container are not recorded.
        Dim CtrlList As New ArrayList

        For Each Ctrl In Me.Controls

            CtrlList.Add(Ctrl)
        Next

        For Each Ctrl In GroupBox1.Controls

            CtrlList.Add(Ctrl)
        Next

        ' Each control gives a line such as "LAYO001ena=True", followed by at most one
        ' type-specific line. The checks compare exact types with Is, so a subclass of CheckBox or
        ' ComboBox matches no branch and writes only its enabled line.
        For Each Ctrl In CtrlList

            s = s & Ctrl.Name & "ena=" & Ctrl.Enabled & vbNewLine

            If Ctrl.GetType Is GetType(CheckBox) Then

                Dim cb As CheckBox = Ctrl

                ' Booleans concatenate as "True" or "False". A checked box named X therefore
                ' yields "Xena=True" and then "Xche=True".
                s = s & cb.Name & "che=" & cb.Checked & vbNewLine

            ElseIf Ctrl.GetType Is GetType(RadioButton) Then

                Dim cb As RadioButton = Ctrl

                s = s & cb.Name & "che=" & cb.Checked & vbNewLine

            ElseIf Ctrl.GetType Is GetType(ComboBox) Then

                Dim cb As ComboBox = Ctrl

                ' SelectedIndex is -1 when nothing is selected, which is written as "ind=-1".
                s = s & cb.Name & "ind=" & cb.SelectedIndex & vbNewLine

            ElseIf Ctrl.GetType Is GetType(System.Windows.Forms.TextBox) Then

                ' The text is written verbatim, so a value containing line breaks spreads over
                ' several lines of the file.
                s = s & Ctrl.Name & "txt=" & Ctrl.Text & vbNewLine

            ElseIf Ctrl.GetType Is GetType(System.Windows.Forms.TabControl) Then

                Dim ct As System.Windows.Forms.TabControl = Ctrl

                s = s & ct.Name & "ind=" & ct.SelectedIndex & vbNewLine
            End If
        Next

        ' WriteAllText replaces any earlier snapshot at this path.
        File.WriteAllText(TempFile, s)

        Dim WndCfg As String = ""

        Dim WndCfgFile As String = PSTempPath() + "\PST_Layout_WndCfg.tmp"

        ' Left and Top are the form's screen coordinates, stored one per line; for example, 120
        ' and 80 give "120", a newline, then "80".
        WndCfg = Left & vbNewLine & Top

        File.WriteAllText(WndCfgFile, WndCfg)

        Me.Hide()

        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim docCurr As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim idObject As Long

        Dim sel As PsSelection = New PsSelection
        Dim uiProper As PsObjectProperties = New PsObjectProperties
        ' The filter flags are added together into one filter value, so the prompt accepts any of
        ' these object kinds.
        sel.SetSelectionFilter(SelectionFilter.Solid + SelectionFilter.Primitive +
                                SelectionFilter.Weld + SelectionFilter.Plate +
                                SelectionFilter.Profile + SelectionFilter.Bolt +
                                SelectionFilter.BeamParametric + SelectionFilter.Assembly)
        ' The text of LAYL005 is passed to SelectObjects. The result is tested below: zero means
        ' nothing was picked, a positive value enters the loop, and a negative value skips
        ' straight to Close.
        Dim selResult As Long = sel.SelectObjects(LAYL005.Text)
        Dim oPS As PsApplication = New PsApplication

        If selResult = 0 Then

            ' With EnableReturnForAll set, an empty pick widens to every object. Otherwise the
            ' text of LAYL006 is printed and the handler returns without calling Close.
            If oPS.GlobalSettings.EnableReturnForAll = True Then

                selResult = sel.SelectAllObjects()
            Else

                ed.WriteMessage(vbNewLine & LAYL006.Text & vbNewLine)
                Exit Sub
            End If
        End If

        If selResult > 0 Then

            ' One PsObjectProperties instance is reused for all objects. readFrom reloads it for
            ' each object, so no value carries over from the previous one.
            For i As Integer = 0 To sel.ObjectCount - 1 Step 1

                idObject = sel.SelectedObject(i)
                uiProper.readFrom(idObject)

                ' Indices 0 to 5 map to display modes, and each case writes immediately. An index
                ' of -1 or above 5 leaves the object's display mode as read.
                Select Case LAYC001.SelectedIndex

                    Case 0

                        uiProper.ObjectDisplayMode =
                      PsObjectDisplayMode.ObjectDisplayNone
                        uiProper.writeTo(idObject)
                    Case 1

                        uiProper.ObjectDisplayMode =
                      PsObjectDisplayMode.ObjectDisplayAll
                        uiProper.writeTo(idObject)
                    Case 2

                        uiProper.ObjectDisplayMode =
                      PsObjectDisplayMode.ObjectDisplayText
                        uiProper.writeTo(idObject)
                    Case 3

                        uiProper.ObjectDisplayMode =
                      PsObjectDisplayMode.ObjectDisplayImageOnline
                        uiProper.writeTo(idObject)
                    Case 4

                        uiProper.ObjectDisplayMode =
                      PsObjectDisplayMode.ObjectDisplayImageDiagonal
                        uiProper.writeTo(idObject)
                    Case 5

                        uiProper.ObjectDisplayMode =
                       PsObjectDisplayMode.ObjectDisplayWireFrame
                        uiProper.writeTo(idObject)

                End Select

                ' Indices 0 to 4 map to hole display modes. Any other index leaves the hole mode
                ' unchanged.
                Select Case LAYC002.SelectedIndex

                    Case 0

                        uiProper.HoleDisplayMode = PsHoleDisplayMode.HoleDisplayNormal
                        uiProper.writeTo(idObject)
                    Case 1

                        uiProper.HoleDisplayMode = PsHoleDisplayMode.HoleDisplayOff
                        uiProper.writeTo(idObject)
                    Case 2

                        uiProper.HoleDisplayMode = PsHoleDisplayMode.HoleDisplayStandard
                        uiProper.writeTo(idObject)
                    Case 3

                        uiProper.HoleDisplayMode = PsHoleDisplayMode.HoleDisplayImageDiagonal
                        uiProper.writeTo(idObject)
                    Case 4

                        uiProper.HoleDisplayMode = PsHoleDisplayMode.HoleDisplayImageOnline
                        uiProper.writeTo(idObject)
                End Select

                ' These six options apply only while LAYO001 is checked, which is also when
                ' updateDialog shows GroupBox1. Each option writes both True and False, so an
                ' unchecked box clears the property on the object instead of leaving it alone.
                If LAYO001.Checked = True Then

                    If LAYO002.Checked = True Then

                        uiProper.CenterLineMode = True
                        uiProper.writeTo(idObject)
                    Else

                        uiProper.CenterLineMode = False
                        uiProper.writeTo(idObject)
                    End If

                    If LAYO006.Checked = True Then

                        uiProper.COGLineMode = True
                        uiProper.writeTo(idObject)
                    Else

                        uiProper.COGLineMode = False
                        uiProper.writeTo(idObject)
                    End If

                    If LAYO003.Checked = True Then

                        uiProper.DrawName = True
                        uiProper.writeTo(idObject)
                    Else

                        uiProper.DrawName = False
                        uiProper.writeTo(idObject)
                    End If

                    If LAYO004.Checked = True Then

                        uiProper.ECSAxisMode = True
                        uiProper.writeTo(idObject)
                    Else

                        uiProper.ECSAxisMode = False
                        uiProper.writeTo(idObject)
                    End If

                    If LAYO005.Checked = True Then

                        uiProper.Transparency = True
                        uiProper.writeTo(idObject)
                    Else

                        uiProper.Transparency = False
                        uiProper.writeTo(idObject)
                    End If

                    If LAYO008.Checked = True Then

                        uiProper.DisplayAs2dSectionMode = True
                        uiProper.writeTo(idObject)
                    Else

                        uiProper.DisplayAs2dSectionMode = False
                        uiProper.writeTo(idObject)

                    End If

                End If
                ' For this group of beam, bolt, block and assembly-like types, the pitch line
                ' follows LAYO007 and an edit-shape modification is bound to the object. The body
                ' is then rebuilt.
                If uiProper.ObjectType = ObjectType.BaseBeam _
                  Or uiProper.ObjectType = ObjectType.BeamParametric _
                  Or uiProper.ObjectType = ObjectType.Block _
                  Or uiProper.ObjectType = ObjectType.Bolt _
                  Or uiProper.ObjectType = ObjectType.ClippingVolume _
                  Or uiProper.ObjectType = ObjectType.Column _
                  Or uiProper.ObjectType = ObjectType.ConnectionGroup _
                  Or uiProper.ObjectType = ObjectType.Connector Or uiProper.ObjectType = ObjectType.Corner _
                  Or uiProper.ObjectType = ObjectType.EndCap _
                  Or uiProper.ObjectType = ObjectType.Fitting Or uiProper.ObjectType = ObjectType.Foundation _
                  Or uiProper.ObjectType = ObjectType.PAssembly Or uiProper.ObjectType = ObjectType.Rebar Then

                    If LAYO001.Checked = True Then

                        If LAYO007.Checked = True Then

                            uiProper.PitchLineMode = True
                            uiProper.writeTo(idObject)
                        Else

                            uiProper.PitchLineMode = False
                            uiProper.writeTo(idObject)
                        End If

                        Dim editShape As PsEditShapeModification = New PsEditShapeModification

                        ' The modification is bound to the same id as idObject, since both come
                        ' from SelectedObject(i).
                        editShape.SetObjectId(sel.SelectedObject(i))

                        If DA_Acis.Checked Then

                            editShape.DisplayModeller = True
                            editShape.DisplayAcis = True
                            editShape = Nothing
                        Else

                            editShape.DisplayAcis = False
                            editShape = Nothing
                        End If

                    End If

                    ' Opens the object for write. If a PsShape is obtained, the body is built once
                    ' with the other modeller at startup and again with the one it finishes on.
                    ' For example, a shape not on Acis is built with Acis, then switched to DotNet
                    ' and rebuilt. A shape already on Acis goes through DotNet and ends back on
                    ' Acis.
                    Dim t As PsTransaction = New PsTransaction
                    Dim bas As PsShape = Nothing
                    t.GetObject(idObject, PsOpenMode.ForWrite, bas)
                    If Not bas = Nothing Then
                        If bas.Modeller <> Modeller.ModellerAcis Then
                            bas.Modeller = Modeller.ModellerAcis
                            bas.BuildBody(ModelBuild.BuildModellerAtStartUp)
                            bas.Modeller = Modeller.ModellerDotNet
                            bas.BuildBody(ModelBuild.BuildBody)

                        Else
                            bas.Modeller = Modeller.ModellerDotNet
                            bas.BuildBody(ModelBuild.BuildModellerAtStartUp)
                            bas.Modeller = Modeller.ModellerAcis
                            bas.BuildBody(ModelBuild.BuildBody)
                        End If

                    End If
                    ' Ends the transaction opened above before the next object is processed.
                    t.Close()
                ElseIf uiProper.ObjectType = ObjectType.BasePlate _
                  Or uiProper.ObjectType = ObjectType.Penetration _
                  Or uiProper.ObjectType = ObjectType.Daylight Then

                    ' For plate-like types, PitchLineMode is written only when LAYO009 is checked,
                    ' with LAYO010 choosing True or False. When LAYO009 is unchecked, the value
                    ' read from the object stays as it was.
                    If LAYO001.Checked = True Then

                        If LAYO009.Checked = True Then

                            If LAYO010.Checked = True Then

                                uiProper.PitchLineMode = True
                                uiProper.writeTo(idObject)
                            Else

                                uiProper.PitchLineMode = False
                                uiProper.writeTo(idObject)
                            End If
                        End If
                        ' Plate-like types use PsEditPlateModification rather than the shape
                        ' modification; the DA_Acis handling is the same.
                        Dim editShape As PsEditPlateModification = New PsEditPlateModification

                        editShape.SetObjectId(sel.SelectedObject(i))

                        If DA_Acis.Checked Then

                            editShape.DisplayModeller = True
                            editShape.DisplayAcis = True
                            editShape = Nothing
                        Else

                            editShape.DisplayAcis = False
                            editShape = Nothing
                        End If

                    End If

                    ' Uses the same two-step rebuild as the first group, with the same rule for
                    ' which modeller the shape ends on.
                    Dim t As PsTransaction = New PsTransaction
                    Dim bas As PsShape = Nothing
                    t.GetObject(idObject, PsOpenMode.ForWrite, bas)
                    If Not bas = Nothing Then
                        If bas.Modeller <> Modeller.ModellerAcis Then
                            bas.Modeller = Modeller.ModellerAcis
                            bas.BuildBody(ModelBuild.BuildModellerAtStartUp)
                            bas.Modeller = Modeller.ModellerDotNet
                            bas.BuildBody(ModelBuild.BuildBody)

                        Else
                            bas.Modeller = Modeller.ModellerDotNet
                            bas.BuildBody(ModelBuild.BuildModellerAtStartUp)
                            bas.Modeller = Modeller.ModellerAcis
                            bas.BuildBody(ModelBuild.BuildBody)
                        End If

                    End If
                    t.Close()

                ElseIf uiProper.ObjectType = ObjectType.BoltModifier Then
                    ' Bolt modifiers are opened as PsPrimitive and rebuilt with OnlyNormal. No
                    ' display-mode toggling is done for them.
                    Dim oPrimitive As PsPrimitive = Nothing
                    Dim t As PsTransaction = New PsTransaction

                    Try

                        t.GetObject(idObject, PsOpenMode.ForWrite, oPrimitive)

                        oPrimitive.BuildBody(ModelBuild.OnlyNormal)

                    Catch ex As Runtime.Exception

                        ' A Runtime.Exception is shown in a message box, and the loop then
                        ' continues with the next object.
                        MsgBox(ex.Message)

                    Finally

                        ' Finally closes the transaction whether or not the rebuild failed. Object
                        ' types that match none of the three groups receive only the property
                        ' writes above.
                        t.Close()

                    End Try
                End If

            Next
        End If
        ' Reached after the loop, and also when the selection result was negative.
        Close()
    End Sub



    Private Sub Darstellung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the dialog above other windows; updateDialog then sets the initial visibility and
        ' captions from the designer's checkbox states.
        TopMost = True
        updateDialog()
    End Sub

    Private Sub DA_MoreOptions_CheckedChanged(sender As Object, e As EventArgs) _
      Handles LAYO001.CheckedChanged

        updateDialog()
    End Sub

    ''' <summary>
    ''' LAYO010 can be enabled only while LAYO009 is checked. Its caption is copied from LAYL007
    ''' when checked and from LAYL008 when not.
    ''' </summary>
    Private Sub updateDialog()
        If LAYO001.Checked = True Then

            GroupBox1.Visible = True
        Else

            GroupBox1.Visible = False
        End If
        If LAYO009.Checked = True Then

            LAYO010.Enabled = True
        Else

            LAYO010.Enabled = False
        End If
        If LAYO010.Checked = True Then

            LAYO010.Text = LAYL007.Text
        Else

            LAYO010.Text = LAYL008.Text
        End If

        ' Turning AutoSize on lets the form fit GroupBox1 being shown or hidden. The form then
        ' grows by 10 pixels in each direction, and turning AutoSize off fixes that size.
        Me.AutoSize = True
        Me.Height += 10
        Me.Width += 10
        Me.AutoSize = False
    End Sub

    ''' <summary>
    ''' Re-running updateDialog enables or disables LAYO010 to match.
    ''' </summary>
    Private Sub LAYO009_CheckedChanged(sender As Object, e As EventArgs) Handles LAYO009.CheckedChanged
        updateDialog()
    End Sub

    ''' <summary>
    ''' Needed so LAYO010's caption switches between LAYL007 and LAYL008 as it is toggled.
    ''' </summary>
    Private Sub LAYO010_CheckedChanged(sender As Object, e As EventArgs) Handles LAYO010.CheckedChanged
        updateDialog()
    End Sub
End Class
End Namespace
