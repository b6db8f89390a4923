' Saves the state of this window's option controls and its screen position to files in the
' ProStructures temp folder. Then, according to the checked options, it shows area classes,
' display classes and invisible parts, and turns on, thaws or unlocks drawing layers. Each option
' that ran is coloured green. The drawing is regenerated and the window closes.
Namespace ProSteelTools
Public Class SALH001

    ''' <summary>
    ''' A new PsApplication is created on every call, and the result is
    ''' GlobalSettings.TempPath(True). The click handler calls this twice.
    ''' </summary>
    Function PSTempPath() As String
        Dim ourApp As New Bentley.ProStructures.CadSystem.PsApplication
        PSTempPath = ourApp.GlobalSettings.TempPath(True)
    End Function

    ''' <summary>
    ''' Closes the window without saving control state or changing anything in the drawing.
    ''' </summary>
    Private Sub SALB002_Click(sender As Object, e As EventArgs) Handles SALB002.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Control state and window position are written before any drawing action runs, so they are
    ''' saved even if a later step throws.
    ''' </summary>
    Private Sub SALB001_Click(sender As Object, e As EventArgs) Handles SALB001.Click
        Dim document As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim ed As Autodesk.AutoCAD.EditorInput.Editor = document.Editor
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = document.Database
        Dim Text As String = ""
        Dim TempFile As String = PSTempPath() + "\PST_Sichtbarkeit.tmp"
        ' Only direct children of the form and of the two group boxes are gathered. Controls
        ' nested deeper are not saved.
        Dim myList As New ArrayList
        For Each c As Control In Me.Controls
            myList.Add(c)
        Next
        For Each c As Control In SALG001.Controls
            myList.Add(c)
        Next
        For Each c As Control In SALG002.Controls
            myList.Add(c)
        Next

        ' Every control writes a line of its name plus "ena=" and Enabled. A checked checkbox
        ' SALO001 gives "SALO001ena=True" then "SALO001che=True". GetType Is matches the exact
        ' type only, so a subclass of these controls gets just the "ena=" line.
        For Each c As Control In myList
            Text = Text & c.Name & "ena=" & CStr(c.Enabled) & vbNewLine
            If c.GetType Is GetType(CheckBox) Then
                Dim cCon As CheckBox

                cCon = DirectCast(c, CheckBox)
                Text = Text & cCon.Name & "che=" & CStr(cCon.Checked) & vbNewLine
            ElseIf c.GetType Is GetType(RadioButton) Then
                Dim cCon As RadioButton

                cCon = DirectCast(c, RadioButton)
                Text = Text & cCon.Name & "che=" & CStr(cCon.Checked) & vbNewLine

            ElseIf c.GetType Is GetType(ComboBox) Then
                Dim cCon As ComboBox

                cCon = DirectCast(c, ComboBox)
                Text = Text & cCon.Name & "ind=" & CStr(cCon.SelectedIndex) & vbNewLine
            ElseIf c.GetType Is GetType(TextBox) Then
                Text = Text & c.Name & "txt=" & c.Text & vbNewLine
            ElseIf c.GetType Is GetType(TabControl) Then
                Dim cCon As TabControl

                cCon = DirectCast(c, TabControl)
                Text = Text & cCon.Name & "ind=" & CStr(cCon.SelectedIndex) & vbNewLine
            End If
        Next
        ' WriteAllText replaces any earlier file with the same path.
        System.IO.File.WriteAllText(TempFile, Text)

        ' Fensterposition speichern

        Dim TextX As String = ""
        Dim WndCfgFile As String = PSTempPath() + "\PST_Sichtbarkeit_WndCfg.tmp"
        ' Left and Top are stored on two separate lines.
        TextX = Me.Left & vbNewLine & Me.Top
        System.IO.File.WriteAllText(WndCfgFile, TextX)


        ' **************************************************
        '  hier tun wir was
        ' **************************************************

        Dim i As Long
        Dim n As Long

        ' ShowList is called for each area class index from 0 to Count-1. When Count is 0, no call
        ' is made.
        If SALO001.Checked = True Then
            Dim newAreaClassW As New Bentley.ProStructures.Assignment.PsAreaClassManager
            Dim nac As Long
            nac = newAreaClassW.Count

            If nac > 0 Then
                For n = 0 To nac - 1
                    newAreaClassW.ShowList(n)
                Next
            End If

            newAreaClassW.Close()
            ' Green marks an option that has been carried out.
            SALO001.BackColor = Color.Green
            SALO001.Refresh()
        End If

        ' One display class manager is created whatever the options, because SALO002 and SALO003
        ' both use it. It is closed once after both.
        Dim newDisplayClass As New Bentley.ProStructures.Assignment.PsDisplayClassManager

        Dim ndc As Long

        If SALO002.Checked = True Then
            ndc = newDisplayClass.Count
            If ndc > 0 Then
                For i = 0 To ndc - 1
                    newDisplayClass.ShowList(i)
                Next
            End If

            SALO002.BackColor = Color.Green
            SALO002.Refresh()
        End If

        If SALO003.Checked = True Then
            newDisplayClass.ShowInvisibleParts()
            SALO003.BackColor = Color.Green
            SALO003.Refresh()
        End If

        newDisplayClass.Close()
        newDisplayClass.RefreshScreen()
        Dim LayerTR As Autodesk.AutoCAD.DatabaseServices.LayerTable
        ' Every layer is opened ForWrite whatever the options. Each checked option clears its flag
        ' only where it is set, and a single Commit applies all changes.
        Using Trans As Autodesk.AutoCAD.DatabaseServices.Transaction = db.TransactionManager.StartTransaction()
            LayerTR = DirectCast(Trans.GetObject(db.LayerTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.LayerTable)
            For Each item As Autodesk.AutoCAD.DatabaseServices.ObjectId In LayerTR
                Dim layr As Autodesk.AutoCAD.DatabaseServices.LayerTableRecord = DirectCast(Trans.GetObject(item, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite), Autodesk.AutoCAD.DatabaseServices.LayerTableRecord)

                If SALO004.Checked = True Then
                    If layr.IsOff = True Then
                        layr.IsOff = False
                    End If
                    If layr.IsHidden = True Then
                        layr.IsHidden = False
                    End If
                End If
                If SALO005.Checked = True Then
                    If layr.IsFrozen = True Then
                        layr.IsFrozen = False
                    End If
                End If

                If SALO006.Checked = True Then
                    If layr.IsLocked = True Then
                        layr.IsLocked = False
                    End If
                End If
            Next
            Trans.Commit()

        End Using

        ' These options are coloured only after the layer transaction has committed.
        If SALO004.Checked = True Then
            SALO004.BackColor = Color.Green
            SALO004.Refresh()
        End If

        If SALO005.Checked = True Then
            SALO005.BackColor = Color.Green
            SALO005.Refresh()
        End If

        If SALO006.Checked = True Then
            SALO006.BackColor = Color.Green
            SALO006.Refresh()
        End If

        ' Regen redraws the drawing with the changed layer states before the window closes.
        ed.Regen()
        Me.Close()
    End Sub

End Class
End Namespace
