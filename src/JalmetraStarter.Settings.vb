Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Acad = Autodesk.AutoCAD.Interop
Imports Bentley.ProStructures
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.GeneralModeling
Imports Bentley.ProStructures.SteelModeling


Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements IExtensionApplication

#Region "Standard sub"

#Region "Ribbon Tab Einstellungen"

    ''' <summary>
    ''' Applies the settings file line by line, in file order. Each recognised "KEY=value" line is
    ''' applied, may be reported depending on the report level, and is counted if taken over. Lines
    ''' that match no key are ignored without a message.
    ''' </summary>
    <CommandMethod("PST_EINSTELLUNGEN")>
    Public Sub Einstellungen()
        ' Messages in this command go to the command line of the document that is active when the
        ' command starts, through ed.
        Dim ed As Editor
        Dim doc As Document
        ed = Application.DocumentManager.MdiActiveDocument.Editor
        doc = Application.DocumentManager.MdiActiveDocument

        Dim SettingsFile As String
        ' app serves only to find the configuration folder; the ProStructures options are written
        ' through pst_app, a second PsApplication created after the file is found.
        Dim app As New Bentley.ProStructures.CadSystem.PsApplication

        ' The file name is fixed, and only the folder comes from the ProStructures global
        ' configuration path.
        SettingsFile = app.GlobalSettings.ConfigPath & "\PST_MySettings.txt"

        ' Only existence is checked; a file that exists but cannot be read makes ReadAllLines
        ' throw, and that exception is not caught here.
        If System.IO.File.Exists(SettingsFile) = True Then
            ' Allarray holds one element per line with the line breaks removed; ReadAllLines is
            ' called without an encoding, so it reads UTF-8 or the encoding a byte-order mark
            ' names.
            Dim Allarray() As String
            ' i is the line index, advanced once at the end of each loop pass.
            Dim i As Long
            Dim AnzeigeStufe As Long
            ' nWert counts the lines whose setting was taken over. It is printed only once, after
            ' the loop, so it is lost if an exception ends the command first.
            Dim nWert As Long
            ' acad_pref is the ActiveX preferences object, used only by the BACKGROUNDCOLOR
            ' branch; it is fetched once, before the first line is read.
            Dim acad_pref As Acad.AcadPreferences
            acad_pref = Application.Preferences
            ' pst_app receives every ProStructures option set in the loop below.
            Dim pst_app As New Bentley.ProStructures.CadSystem.PsApplication
            ' acad_app is used only by the COMMANDLINE branch, to send a command string to its
            ' active document.
            Dim acad_app As Acad.AcadApplication
            acad_app = Application.AcadApplication
            ' The report level starts at 0, so no per-setting messages appear until an
            ' ANZEIGE_EINSTELLUNGEN line has been read.
            i = 0
            nWert = 0
            ' The level persists from line to line, so a second ANZEIGE_EINSTELLUNGEN line later
            ' in the file changes the reporting only for the lines after it.
            AnzeigeStufe = 0

            ' The whole file is read at once. An empty file gives no lines, and the command then
            ' only reports that 0 settings were taken over.
            Allarray = System.IO.File.ReadAllLines(SettingsFile)

            'Array durchsuchen welche Parameter ge?ndert werden sollen ptDIM
            While i <= Allarray.Length - 1
                ' Matching is case-sensitive and starts at the first character, so a key in lower
                ' case or with leading blanks matches nothing and is skipped without a message.
                ' The "=" at the end of every prefix stops one key from matching a longer key that
                ' begins with the same letters. Every If is tested on every line, so a repeated
                ' key is applied and counted again, and its last occurrence decides the value.
                If Allarray(i).StartsWith("ANZEIGE_EINSTELLUNGEN=") = True Then
                    ' Sets the report level for the lines that follow it. At 2 every applied value
                    ' is printed. Any other value above 0 prints only failures. At 0 or below
                    ' nothing is printed per setting. The level is read inside the same loop, so
                    ' lines above it in the file are handled at the starting level of 0.
                    ' Everything after the first "=" is taken as the value. InStr gives the
                    ' 1-based position of "=", Mid takes up to 100 characters from there including
                    ' the "=", and Right drops that one character. For "ANZEIGE_EINSTELLUNGEN=2"
                    ' this gives position 22, then "=2", then "2". A value longer than 99
                    ' characters is cut off. A fractional number is rounded when stored in the
                    ' Long, so "1.6" becomes 2.
                    AnzeigeStufe = CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1))
                End If
                ' For "FILEDIA=1" the "=" is at position 8, Mid gives "=1" and Right gives "1".
                ' The line was matched together with its "=", so InStr always lands directly after
                ' the key and the value is everything that follows it.
                If Allarray(i).StartsWith("FILEDIA=") = True Then
                    ' The parsed Double is rounded into the Long with halves going to the even
                    ' number: "0.5" gives 0 and "1.5" gives 2. A number beyond the Long range
                    ' throws OverflowException.
                    Dim localWert As Long
                    ' Trim lets blanks around the value through, so "FILEDIA= 1 " gives 1. An
                    ' empty or non-numeric value makes CDbl throw. That exception is not caught in
                    ' this method, so the remaining lines are not processed and no total is
                    ' written.
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    ' gesWert receives the value read back after the set and is what the success
                    ' test compares with the number from the file.
                    Dim gesWert As Long

                    ' Only Autodesk.AutoCAD.Runtime.Exception is swallowed, so a value the CAD
                    ' system rejects ends up in the read-back check. Convert.ToInt16 throws
                    ' OverflowException for numbers outside -32768 to 32767. This Catch does not
                    ' handle that exception, so it ends the command.
                    Try
                        ' This read shares the Try with the set, so if it throws an
                        ' Autodesk.AutoCAD.Runtime.Exception the set on the next line is skipped
                        ' and the read-back below judges the old value.
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("FILEDIA")
                        ' SetSystemVariable receives the number as an Int16 after the narrowing
                        ' from Long.
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("FILEDIA", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try
                    ' Reading the variable back is the only success test, because errors from
                    ' SetSystemVariable are swallowed above. A set that fails, or that leaves a
                    ' different value stored, goes to the Else branch and is not counted.
                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("FILEDIA"), Long)
                    ' If the set is rejected but the variable already held the requested value,
                    ' the two still match and the line counts as taken over. For example, with
                    ' FILEDIA already at 1, "FILEDIA=1" is counted whether or not the set
                    ' succeeded.
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        ' A successful setting is printed only at report level 2.
                        If AnzeigeStufe = 2 Then
                            ' The printed number is the read-back value, which equals the number
                            ' from the file in this branch.
                            ed.WriteMessage(vbCrLf & "Autocadvariable FILEDIA " & gesWert & vbCrLf)
                        End If
                    Else
                        ' A failed setting is printed at every report level above 0, so level 1
                        ' shows only the problems.
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable FILEDIA konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' CMDDIA follows the same steps as FILEDIA. Its prefix is seven characters long,
                ' so for "CMDDIA=0" InStr gives 7, Mid gives "=0" and Right gives "0".
                If Allarray(i).StartsWith("CMDDIA=") = True Then
                    Dim localWert As Long
                    ' CDbl converts the text with the current culture's number rules, so which
                    ' decimal separator it accepts depends on the system settings.
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("CMDDIA")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDDIA", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    ' The read-back is outside the Try, so an exception from it is not caught and
                    ' ends the command.
                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("CMDDIA"), Long)
                    ' Counting happens only here, after the read-back agrees; a rejected value
                    ' adds nothing to nWert.
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable CMDDIA " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable CMDDIA konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' PREVIEWFILTER uses the same set-and-read-back steps. With the 14-character
                ' prefix "PREVIEWFILTER=", InStr gives 14 and the value starts at position 15.
                If Allarray(i).StartsWith("PREVIEWFILTER=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("PREVIEWFILTER")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("PREVIEWFILTER", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("PREVIEWFILTER"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable PREVIEWFILTER " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable PREVIEWFILTER konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' DBLCLKEDIT: the prefix is 11 characters, so "DBLCLKEDIT=1" gives InStr 11, Mid
                ' "=1" and Right "1".
                If Allarray(i).StartsWith("DBLCLKEDIT=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("DBLCLKEDIT")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("DBLCLKEDIT", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("DBLCLKEDIT"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable DBLCLKEDIT " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable DBLCLKEDIT konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' DEMANDLOAD uses the same steps. A fractional entry such as "DEMANDLOAD=2.5" is
                ' rounded to 2 before the set, because halves round to the even number, and the
                ' read-back is then compared with 2.
                If Allarray(i).StartsWith("DEMANDLOAD=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("DEMANDLOAD")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("DEMANDLOAD", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("DEMANDLOAD"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable DEMANDLOAD " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable DEMANDLOAD konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' DYNMODE: a negative entry such as "DYNMODE=-3" passes the parse and the Int16
                ' conversion unchanged, so whether it sticks is decided only by the read-back.
                If Allarray(i).StartsWith("DYNMODE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("DYNMODE")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("DYNMODE", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("DYNMODE"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable DYNMODE " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable DYNMODE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' ISAVEBAK: in "ISAVEBAK= 50 " the blanks around the number are removed by Trim
                ' and 50 is set.
                If Allarray(i).StartsWith("ISAVEBAK=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("ISAVEBAK")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("ISAVEBAK", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("ISAVEBAK"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable ISAVEBAK " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable ISAVEBAK konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' MENUBAR uses the same steps. The value is not range-checked here, so any number
                ' from -32768 to 32767 reaches SetSystemVariable and only the read-back shows
                ' whether it was accepted.
                If Allarray(i).StartsWith("MENUBAR=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("MENUBAR")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("MENUBAR", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("MENUBAR"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable MENUBAR " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable MENUBAR konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' OSMODE uses the same steps. An entry such as "OSMODE=40000" lies above the Int16
                ' range, so Convert.ToInt16 throws OverflowException, which the Catch does not
                ' handle, and the remaining lines are not processed.
                If Allarray(i).StartsWith("OSMODE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("OSMODE")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("OSMODE", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("OSMODE"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable OSMODE " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable OSMODE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' PROXYSHOW: the prefix is 10 characters, so the "=" is at position 10 and the
                ' value starts at 11.
                If Allarray(i).StartsWith("PROXYSHOW=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("PROXYSHOW")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("PROXYSHOW", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("PROXYSHOW"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable PROXYSHOW " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable PROXYSHOW konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' PROXYNOTICE: with "PROXYNOTICE=0", InStr gives 12, Mid gives "=0" and Right
                ' gives "0".
                If Allarray(i).StartsWith("PROXYNOTICE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("PROXYNOTICE")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("PROXYNOTICE", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("PROXYNOTICE"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable PROXYNOTICE " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable PROXYNOTICE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' RECOVERYMODE: same set-and-read-back steps, with the "=" at position 13.
                If Allarray(i).StartsWith("RECOVERYMODE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("RECOVERYMODE")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("RECOVERYMODE", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("RECOVERYMODE"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable RECOVERYMODE " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable RECOVERYMODE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' REPORTERROR: same steps, with the "=" at position 12.
                If Allarray(i).StartsWith("REPORTERROR=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("REPORTERROR")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("REPORTERROR", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("REPORTERROR"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable REPORTERROR " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable REPORTERROR konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' SAVETIME: "SAVETIME=10" gives InStr 9, Mid "=10" and Right "10", and 10 is set
                ' and then compared with the value read back.
                If Allarray(i).StartsWith("SAVETIME=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("SAVETIME")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("SAVETIME", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("SAVETIME"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable SAVETIME " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable SAVETIME konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' QPMODE: same steps; the prefix is seven characters long, with the "=" at
                ' position 7.
                If Allarray(i).StartsWith("QPMODE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("QPMODE")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("QPMODE", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("QPMODE"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable QPMODE " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable QPMODE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' AUTOSNAP: same steps, with the "=" at position 9.
                If Allarray(i).StartsWith("AUTOSNAP=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        Dim DummyWert As Long = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("AUTOSNAP")
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("AUTOSNAP", Convert.ToInt16(localWert))
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    gesWert = CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("AUTOSNAP"), Long)
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable AUTOSNAP " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocadvariable AUTOSNAP konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' BACKGROUNDCOLOR: the 16-character prefix puts the "=" at 16, and the number
                ' after it is trimmed and rounded into a Long like the others before it goes to
                ' the preferences object.
                If Allarray(i).StartsWith("BACKGROUNDCOLOR=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    Dim gesWert As Long

                    Try
                        ' The model background colour is set through the ActiveX preferences
                        ' object, not a system variable. The number from the file is passed on
                        ' without the Int16 conversion used for the variables. The Catch covers
                        ' only Autodesk.AutoCAD.Runtime.Exception, so errors of other types from
                        ' the interop call leave this method.
                        acad_pref.Display.GraphicsWinModelBackgrndColor = localWert
                    Catch v As Autodesk.AutoCAD.Runtime.Exception
                        ' nothing
                    End Try

                    ' As with the system variables, success is judged by reading the preference
                    ' back and comparing it with the number from the file.
                    gesWert = acad_pref.Display.GraphicsWinModelBackgrndColor
                    ' As with the system variables, a rejected assignment still counts when the
                    ' preference already held the requested number.
                    If localWert = gesWert Then
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ' The message names the setting in words rather than by its key.
                            ed.WriteMessage(vbCrLf & "Autocad einheitlicher Hintergrund  " & gesWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "Autocad einheitlicher Hintergrund konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' CHECKDWG: the number is rounded first, so "0.5" becomes 0 and switches the
                ' option off, "0.6" becomes 1 and switches it on, and "1.5" becomes 2, which is
                ' reported as a failure.
                If Allarray(i).StartsWith("CHECKDWG=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    ' ProSteel options accept only 0 and 1. Any other number is reported as a
                    ' failure when the report level is above 0, and it is not counted. Unlike the
                    ' CAD variables, nothing is read back, so a setting counts as taken over as
                    ' soon as the assignment returns. There is no Try around these assignments, so
                    ' an exception from one of them ends the whole command.
                    If localWert = 0 Then
                        pst_app.GlobalSettings.CheckDWG = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ' The message prints the number from the file, because the option is
                            ' not read back.
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CHECKDWG  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.CheckDWG = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CHECKDWG  " & localWert & vbCrLf)
                        End If
                    Else
                        ' An unaccepted number leaves the option as it was, because nothing is
                        ' assigned in this branch.
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CHECKDWG konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' CLEARREFERENCES: the prefix is 16 characters, with the "=" at 16; 0 and 1 are
                ' accepted and counted, and anything else is a reported failure.
                If Allarray(i).StartsWith("CLEARREFERENCES=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.ClearReferences = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARREFERENCES  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.ClearReferences = -1
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARREFERENCES  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARREFERENCES konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' DRAWWORKFRAMEATHIDE: two-value switch handled like CHECKDWG, with the "=" at
                ' position 20.
                If Allarray(i).StartsWith("DRAWWORKFRAMEATHIDE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.DrawWorkFrameAtHide = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen DRAWWORKFRAMEATHIDE  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.DrawWorkFrameAtHide = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen DRAWWORKFRAMEATHIDE  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen DRAWWORKFRAMEATHIDE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If

                ' ENABLECROSSBOLTING: a negative entry such as "-1" is neither 0 nor 1, so it is
                ' reported as a failure rather than taken as True.
                If Allarray(i).StartsWith("ENABLECROSSBOLTING=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.EnableCrossBolting = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLECROSSBOLTING  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.EnableCrossBolting = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLECROSSBOLTING  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLECROSSBOLTING konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' ENABLEDOUBLECLICK: the "=" sits at 18; the value after it is handled like
                ' CHECKDWG.
                If Allarray(i).StartsWith("ENABLEDOUBLECLICK=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.EnableDoubleClick = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLEDOUBLECLICK  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.EnableDoubleClick = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLEDOUBLECLICK  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLEDOUBLECLICK konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' ENABLESTAGGEDDIALOGS: two-value switch, with the "=" at 21.
                If Allarray(i).StartsWith("ENABLESTAGGEDDIALOGS=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.EnableStaggedDialogs = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLESTAGGEDDIALOGS  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.EnableStaggedDialogs = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLESTAGGEDDIALOGS  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLESTAGGEDDIALOGS konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' FREEHOLEDIAMETERINPUT: the prefix is 22 characters, so for
                ' "FREEHOLEDIAMETERINPUT=1" InStr gives 22, Mid gives "=1" and Right gives "1".
                If Allarray(i).StartsWith("FREEHOLEDIAMETERINPUT=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.FreeHoleDiameterInput = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen FREEHOLEDIAMETERINPUT  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.FreeHoleDiameterInput = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen FREEHOLEDIAMETERINPUT  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen FREEHOLEDIAMETERINPUT konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' FREEPLATETHICKINPUT: two-value switch, with the "=" at 20.
                If Allarray(i).StartsWith("FREEPLATETHICKINPUT=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.FreePlateThickInput = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen FREEPLATETHICKINPUT  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.FreePlateThickInput = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen FREEPLATETHICKINPUT  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen FREEPLATETHICKINPUT konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' GROUPSELECTABLE: two-value switch, with the "=" at 16.
                If Allarray(i).StartsWith("GROUPSELECTABLE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.GroupSelectable = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen GROUPSELECTABLE  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.GroupSelectable = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen GROUPSELECTABLE  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen GROUPSELECTABLE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' MODIFYFLAGWHENPOSNUM: two-value switch, with the "=" at 21.
                If Allarray(i).StartsWith("MODIFYFLAGWHENPOSNUM=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.ModifyFlagWhenPosnum = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen MODIFYFLAGWHENPOSNUM  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.ModifyFlagWhenPosnum = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen MODIFYFLAGWHENPOSNUM  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen MODIFYFLAGWHENPOSNUM konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' PLATECLIPPING and SHAPECLIPPING have keys of equal length that differ in their
                ' first five characters, so each line reaches only its own branch.
                If Allarray(i).StartsWith("PLATECLIPPING=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.PlateClipping = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen PLATECLIPPING  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.PlateClipping = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen PLATECLIPPING  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen PLATECLIPPING konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                If Allarray(i).StartsWith("SHAPECLIPPING=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.ShapeClipping = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen SHAPECLIPPING  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.ShapeClipping = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen SHAPECLIPPING  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen SHAPECLIPPING konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' USEALTERNATIVEICONS: two-value switch, with the "=" at 20.
                If Allarray(i).StartsWith("USEALTERNATIVEICONS=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.UseAlternativeIcons = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen USEALTERNATIVEICONS  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.UseAlternativeIcons = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen USEALTERNATIVEICONS  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen USEALTERNATIVEICONS konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' UNITDIALOG: two-value switch, with the "=" at 11.
                If Allarray(i).StartsWith("UNITDIALOG=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.UnitDialog = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen UNITDIALOG  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.UnitDialog = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen UNITDIALOG  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen UNITDIALOG konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' DELETEUSELESSLINKS: two-value switch, with the "=" at 19.
                If Allarray(i).StartsWith("DELETEUSELESSLINKS=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.DeleteUselessLinks = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen DELETEUSELESSLINKS  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.DeleteUselessLinks = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen DELETEUSELESSLINKS  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen DELETEUSELESSLINKS konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' LINKSACTIVEUPDATE: after rounding, "2.4" becomes 2 and is accepted, "2.5" also
                ' becomes 2, and "3" is rejected.
                If Allarray(i).StartsWith("LINKSACTIVEUPDATE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    ' This option takes the three values 0, 1 and 2, passed on unchanged. Any
                    ' other number is reported as a failure.
                    If localWert = 0 Then
                        ' Each accepted value is assigned as the same number that was tested.
                        pst_app.GlobalSettings.LinksActiveUpdate = 0
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen LINKSACTIVEUPDATE  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.LinksActiveUpdate = 1
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen LINKSACTIVEUPDATE  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 2 Then
                        pst_app.GlobalSettings.LinksActiveUpdate = 2
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen LINKSACTIVEUPDATE  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen LINKSACTIVEUPDATE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' ENABLERSSREADER: two-value switch, with the "=" at 16.
                If Allarray(i).StartsWith("ENABLERSSREADER=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.EnableRSSReader = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLERSSREADER  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.EnableRSSReader = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLERSSREADER  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLERSSREADER konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' ENABLERETURNFORALL: two-value switch, with the "=" at 19.
                If Allarray(i).StartsWith("ENABLERETURNFORALL=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.EnableReturnForAll = False
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLERETURNFORALL  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.EnableReturnForAll = True
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLERETURNFORALL  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen ENABLERETURNFORALL konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' CLEARGROUPPOSNUM: the "=" is at 17; for example "CLEARGROUPPOSNUM=2" selects
                ' cpNOEQUAL.
                If Allarray(i).StartsWith("CLEARGROUPPOSNUM=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    ' 0, 1 and 2 map to ComparePosition.cpFALSE, cpTRUE and cpNOEQUAL. Any other
                    ' number is reported as a failure and not counted.
                    If localWert = 0 Then
                        pst_app.GlobalSettings.ClearGroupPosnum = ComparePosition.cpFALSE
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARGROUPPOSNUM  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.ClearGroupPosnum = ComparePosition.cpTRUE
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARGROUPPOSNUM  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 2 Then
                        pst_app.GlobalSettings.ClearGroupPosnum = ComparePosition.cpNOEQUAL
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARGROUPPOSNUM  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARGROUPPOSNUM konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' CLEARPOSNUM uses the same three-way mapping to ComparePosition as
                ' CLEARGROUPPOSNUM, with the "=" at 12.
                If Allarray(i).StartsWith("CLEARPOSNUM=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    If localWert = 0 Then
                        pst_app.GlobalSettings.ClearPosnum = ComparePosition.cpFALSE
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARPOSNUM  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.ClearPosnum = ComparePosition.cpTRUE
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARPOSNUM  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 2 Then
                        pst_app.GlobalSettings.ClearPosnum = ComparePosition.cpNOEQUAL
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARPOSNUM  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen CLEARPOSNUM konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' EXPERTMODE: the "=" is at 11, and rounding applies first, so "1.4" selects
                ' eExpert.
                If Allarray(i).StartsWith("EXPERTMODE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    ' 0, 1 and 2 map to ExpertMode.eNormal, eExpert and eSuperExpert. Any other
                    ' number is reported as a failure and not counted.
                    If localWert = 0 Then
                        pst_app.GlobalSettings.ExpertMode = ExpertMode.eNormal
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen EXPERTMODE  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 1 Then
                        pst_app.GlobalSettings.ExpertMode = ExpertMode.eExpert
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen EXPERTMODE  " & localWert & vbCrLf)
                        End If
                    ElseIf localWert = 2 Then
                        pst_app.GlobalSettings.ExpertMode = ExpertMode.eSuperExpert
                        nWert = nWert + 1
                        If AnzeigeStufe = 2 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen EXPERTMODE  " & localWert & vbCrLf)
                        End If
                    Else
                        If AnzeigeStufe > 0 Then
                            ed.WriteMessage(vbCrLf & "ProSteel Festlegungen EXPERTMODE konnte nicht eingestellt werden - bitte Wert überprüfen!" & vbCrLf)
                        End If
                    End If
                End If
                ' COMMANDLINE: the number decides which of two command strings is sent to the
                ' active document.
                If Allarray(i).StartsWith("COMMANDLINE=") = True Then
                    Dim localWert As Long
                    localWert = CDbl(Trim(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100), Len(Microsoft.VisualBasic.Mid(Allarray(i), InStr(Allarray(i), "=", CompareMethod.Binary), 100)) - 1)))

                    ' Only 1 and 0 act. Any other number falls through both branches with no
                    ' message at any report level and is not counted, and this branch prints
                    ' nothing on success either.
                    If localWert = 1 Then
                        ' The setting counts as soon as SendCommand returns; nothing checks that
                        ' the command ran. The leading underscore selects the English command
                        ' name, and the trailing blank ends the command input like Enter.
                        acad_app.ActiveDocument.SendCommand("_Commandline ")
                        nWert = nWert + 1
                    ElseIf localWert = 0 Then
                        acad_app.ActiveDocument.SendCommand("_Commandlinehide ")
                        nWert = nWert + 1
                    End If
                End If
                ' Each line passes through every key check before i moves on; the "=" that ends
                ' each prefix keeps one line from reaching two branches.
                i = i + 1
            End While

            ' The total is printed at every report level, including 0. It counts each line whose
            ' setting was taken over, so a key repeated in the file is counted once per
            ' occurrence.
            ed.WriteMessage(vbCrLf & nWert & " Einstellungen wurden übernommen" & vbCrLf)

        Else
            ' Shown when File.Exists returns False, which also happens when the path cannot be
            ' accessed. Nothing is changed in that case and no total is printed.
            MsgBox("Die Datei -" & SettingsFile & vbCrLf & "          Bitte Lesen Sie in der Hilfe das Kapitel über das Tool Einstellungen.")

        End If

    End Sub

#End Region


#End Region

End Class
End Namespace
