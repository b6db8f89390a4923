' Recolours selected ProStructures objects and opens the user manual. Both colour routines build a
' filtered selection, fall back to every object when nothing was picked and the global setting
' allows it, and otherwise print the cancel text and stop. Bolts always receive their bolt style
' colour. Other objects receive colour index 256, which is AutoCAD's ByLayer, in Farbe_von_Layer,
' or their part family colour in Farbe_von_Bauteilfamilie. Hilfe reads localized message texts
' from the resource file before starting the manual. Each pair of commands routes two command
' names to one shared routine.
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports System.Xml.XPath
Imports System.IO
Imports System.Text
Imports System.Drawing
Imports System.Windows.Forms

Imports Bentley.ProStructures
Imports Bentley.ProStructures.CadSystem
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Property
Imports Bentley.ProStructures.Entity

Imports Bentley.ProStructures.Assignment
Imports Bentley.ProStructures.Steel
Imports Bentley.ProStructures.Steel.Beam
Imports Bentley.ProStructures.Steel.Plate
Imports Bentley.ProStructures.Steel.Bolt
Imports Bentley.ProStructures.Steel.WeldLine
Imports Bentley.ProStructures.Model

Namespace ProSteelTools
Partial Public Class JalmetraStarter

    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

#Region "neu"

#Region "Farben"


    Sub Farbe_von_Layer()

        ' oDocument is fetched here but never used afterwards; only the editor is needed for the
        ' cancel message.
        Dim oEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor
        Dim oDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        'Namensdefinitionen
        Dim oEntityId As Int64
        Dim oSelection As New PsSelection
        Dim oCount As Int64
        Dim i As Int64
        Dim oProp As New PsObjectProperties


        oSelection.SetSelectionFilter(1) 'Nur Prostrukturobjekte
        oCount = oSelection.SelectObjects(GetPSTResources().Selection) 'Objekte auswählen

        Dim oApp As New PsApplication

        ' A count of zero means the user picked nothing. With EnableReturnForAll set, the whole
        ' drawing is processed instead of cancelling.
        If oCount = 0 Then
            If oApp.GlobalSettings.EnableReturnForAll Then
                oCount = oSelection.SelectAllObjects
            Else
                oEditor.WriteMessage(vbCrLf & GetPSTResources().Cancel & vbCrLf)
                Exit Sub
            End If
        End If

        If oCount > 0 Then 'Wenn Objekte vorhanden sind...
            ' The loop bound comes from the selection's ObjectCount, so it also covers the
            ' SelectAllObjects path.
            For i = 0 To oSelection.ObjectCount - 1 'Objekteschleife

                oEntityId = oSelection.SelectedObject(i)
                ' A single PsObjectProperties instance is reused. readFrom reloads it for each
                ' entity before anything is written back.
                oProp.readFrom(oEntityId)


                If oProp.ObjectType = 3 Then 'Bei Bolzen

                    Dim oTrans As New PsTransaction

                    Dim oBolt As Bolt.PsBolt = Nothing
                    Dim oBoltStyleId As Int64
                    ' 256 stays the result if either lookup throws, so a bolt whose style cannot
                    ' be read is set to ByLayer.
                    Dim oBoltStyleColor As Int64 = 256

                    Try
                        ' The bolt is opened only to learn its style id. The style itself is
                        ' opened in a second transaction nested inside this one.
                        oTrans.GetObject(oEntityId, 0, oBolt)
                        oBoltStyleId = oBolt.BoltStyleId

                        Dim oTrans_2 As New PsTransaction
                        Dim oBoltStyle As Bolt.PsBoltStyle = Nothing

                        Try
                            oTrans_2.GetObject(oBoltStyleId, 0, oBoltStyle)
                            oBoltStyleColor = oBoltStyle.getColor
                        Catch ex As Runtime.Exception
                            MsgBox(ex.Message)
                        Finally
                            ' The inner Finally closes the style transaction before the outer
                            ' Finally closes the bolt transaction, so they close in reverse order
                            ' of opening.
                            oTrans_2.Close()
                        End Try
                    Catch ex As Runtime.Exception
                        MsgBox(ex.Message)
                    Finally
                        oTrans.Close()
                    End Try

                    ' This runs after both transactions are closed. Errors have already been shown
                    ' in a message box, so the write happens even when the lookup failed.
                    oProp.ColorIndex = oBoltStyleColor
                    oProp.writeTo(oEntityId)

                Else 'Bei allen anderen Objekten

                    oProp.ColorIndex = 256
                    oProp.writeTo(oEntityId)

                End If

            Next i

        End If

    End Sub


    ''' <summary> Farbe von Bauteilfamilie übernehmen </summary>
    <CommandMethod("PSW_Farbe_von_Bauteilfamilie")>
    Sub PSW_Farbe_von_Bauteilfamilie()
        ' PSW_ and PST_ command names both end up in the same routine.
        Farbe_von_Bauteilfamilie()
    End Sub

    ''' <summary> Farbe von Bauteilfamilie übernehmen </summary>
    <CommandMethod("PST_color_from_partfamily")>
    Sub PST_color_from_partfamily()
        Farbe_von_Bauteilfamilie()
    End Sub

    Sub Farbe_von_Bauteilfamilie()

        Dim oEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor
        Dim oDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument

        'Namensdefinitionen
        Dim oEntityId As Int64
        Dim oSelection As New PsSelection
        Dim oCount As Int64
        Dim i As Int64
        Dim oProp As New PsObjectProperties

        oSelection.SetSelectionFilter(1) 'Nur Prostrukturobjekte
        oCount = oSelection.SelectObjects(GetPSTResources().Selection) 'Objekte auswählen

        Dim oApp As New PsApplication

        If oCount = 0 Then
            If oApp.GlobalSettings.EnableReturnForAll Then
                oCount = oSelection.SelectAllObjects
            Else
                oEditor.WriteMessage(vbCrLf & GetPSTResources().Cancel & vbCrLf)
                Exit Sub
            End If
        End If

        If oCount > 0 Then 'Wenn Objekte vorhanden sind...
            For i = 0 To oSelection.ObjectCount - 1 'Objekteschleife

                oEntityId = oSelection.SelectedObject(i)
                ' Each entity's properties are read fresh here. Only ColorIndex is changed before
                ' they are written back.
                oProp.readFrom(oEntityId)

                If oProp.ObjectType = 3 Then 'Bei Bolzen

                    Dim oTrans As New PsTransaction

                    Dim oBolt As Bolt.PsBolt = Nothing
                    Dim oBoltStyleId As Int64
                    Dim oBoltStyleColor As Int64 = 256

                    Try
                        oTrans.GetObject(oEntityId, 0, oBolt)
                        oBoltStyleId = oBolt.BoltStyleId

                        Dim oTrans_2 As New PsTransaction
                        Dim oBoltStyle As Bolt.PsBoltStyle = Nothing

                        Try
                            oTrans_2.GetObject(oBoltStyleId, 0, oBoltStyle)
                            oBoltStyleColor = oBoltStyle.getColor
                        Catch ex As Runtime.Exception
                            MsgBox(ex.Message)
                        Finally
                            oTrans_2.Close()
                        End Try
                    Catch ex As Runtime.Exception
                        MsgBox(ex.Message)
                    Finally
                        oTrans.Close()
                    End Try

                    oProp.ColorIndex = oBoltStyleColor
                    oProp.writeTo(oEntityId)


                Else 'Bei allen anderen Objekten

                    ' FamilyClass is an index into the part family manager. Any value of -1 or
                    ' less skips the lookup, and the colour stays 256.
                    Dim oId As Long = oProp.FamilyClass
                    Dim oPfManager As New PsPartFamilyManager
                    Dim oPartFamilyData As PsPartFamilyData = Nothing
                    Dim oParFamColor As Int64 = 256

                    Dim oTrans_3 As New PsTransaction

                    If oId > -1 Then
                        ' PartFamilyId turns the class index into the object id that the
                        ' transaction opens.
                        oTrans_3.GetObject(oPfManager.PartFamilyId(oId), 0, oPartFamilyData)

                        If oPartFamilyData Is Nothing Then
                            ' Only this object keeps its colour; the objects after it in the
                            ' selection are still coloured.
                            oTrans_3.Close()
                            ' Continue For jumps past the writeTo calls below, so this object's
                            ' properties are never written.
                            Continue For
                        End If

                        oParFamColor = oPartFamilyData.Color
                    End If
                    ' The transaction is closed on every path that reaches the colour assignment.
                    oTrans_3.Close()

                    ' For an Int64, Nothing compares as 0. A family colour of 0 is therefore
                    ' written as 256. For example, a family with Color 0 produces ColorIndex 256,
                    ' while Color 5 is written as 5.
                    If oParFamColor = Nothing Then
                        oProp.ColorIndex = 256
                        oProp.writeTo(oEntityId)
                    Else
                        oProp.ColorIndex = oParFamColor
                        oProp.writeTo(oEntityId)
                    End If

                End If


            Next i

        End If

    End Sub

#End Region

#Region "Hilfe"

    ''' <summary> Hilfedatei aufrufen </summary>
    <CommandMethod("PSW_Hilfe")>
    Sub PSW_Hilfe()
        Hilfe()
    End Sub

    ''' <summary> Hilfedatei aufrufen </summary>
    <CommandMethod("PST_Manual")>
    Sub PST_Manual()
        Hilfe()
    End Sub

    Sub Hilfe()
        ' These German defaults are used when the resource file is missing or lacks the matching
        ' keys.
        Dim errStrg As String = "Die Datei - "
        Dim errStrg1 As String = " - existiert nicht"
        Dim errStrg2 As String = " Bitte Pfadangabe prüfen"
        Dim errStrg3 As String = "Bitte Adobe Reader installieren"

        If File.Exists(PSTResourceFile) Then
            Dim lines As String() = Nothing
            Dim zeile As Int64 = 0
            lines = File.ReadAllLines(PSTResourceFile(), Encoding.Default)

            ' The loop walks every line. If a key appears twice, the later line's text wins.
            Do While Not zeile > lines.Length - 1
                ' Mid starts at the "=" and takes up to 300 characters; Right then drops that "=".
                ' For example, "COMM003=Die Datei - " becomes "Die Datei - ". A value can keep at
                ' most 299 characters.
                If Left(lines(zeile), 7) = "COMM003" Then errStrg = Right(Mid(lines(zeile), InStr(lines(zeile), "="), 300), Len(Mid(lines(zeile), InStr(lines(zeile), "="), 300)) - 1)
                If Left(lines(zeile), 7) = "COMM004" Then errStrg1 = Right(Mid(lines(zeile), InStr(lines(zeile), "="), 300), Len(Mid(lines(zeile), InStr(lines(zeile), "="), 300)) - 1)
                If Left(lines(zeile), 7) = "COMM005" Then errStrg2 = Right(Mid(lines(zeile), InStr(lines(zeile), "="), 300), Len(Mid(lines(zeile), InStr(lines(zeile), "="), 300)) - 1)
                If Left(lines(zeile), 7) = "COMM049" Then errStrg3 = Right(Mid(lines(zeile), InStr(lines(zeile), "="), 300), Len(Mid(lines(zeile), InStr(lines(zeile), "="), 300)) - 1)

                zeile = zeile + 1
            Loop
        End If

        If File.Exists(PSTmanual) Then
            Try
                ' Process.Start opens the manual with the program the shell has associated with
                ' its file type.
                System.Diagnostics.Process.Start(PSTmanual)
            Catch ex As System.Exception
                ' Any failure to start the viewer is reported with the COMM049 text.
                MsgBox(errStrg3)
            End Try
        Else
            ' The message is built as prefix, path, suffix, a line break and the hint text.
            MsgBox(errStrg & PSTmanual() & errStrg1 & vbNewLine & errStrg2)
        End If
    End Sub

#End Region

#Region "Export"


#Region "Export als SAT"


    ''' <summary>Export als SAT</summary>
    <CommandMethod("PSW_Export_SAT")>
    Sub PSW_Export_SAT()
        ' Both SAT export commands delegate to Export_SAT.
        Export_SAT()
    End Sub


    ''' <summary>Export als SAT</summary>
    <CommandMethod("PST_Export_SAT")>
    Sub PST_Export_SAT()
        Export_SAT()
    End Sub


#End Region

#End Region


#End Region


End Class
End Namespace
