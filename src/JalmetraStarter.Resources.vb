Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput

Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements IExtensionApplication

    ''' <summary>
    ''' Builds the set of user-facing texts in two passes: English defaults first, then any entries
    ''' found in the language resource file. Every field gets a default, so texts the file lacks
    ''' stay in English.
    ''' </summary>
    Function GetPSTResources() As PSTResources
        ' The value is built field by field: each text receives its English default first, and the
        ' resource file can only replace fields, never remove them, so the caller gets a complete
        ' set whether the file exists, is partial or is empty.
        Dim ResourcePSTResources As PSTResources
        'get language and change entries in resource array
        ResourcePSTResources.Selection = "Select parts; Return for All "
        ' Default for COMM002. Like every default below, it is replaced only by a file line whose
        ' first seven characters are exactly its key.
        ResourcePSTResources.Cancel = "Cancel: No ProSteel Objects in selection"
        ' The blank after "The file -" and the hyphen that opens File2Not are part of the texts.
        ' Values read from the file are not trimmed, so blanks right after the "=" and at the end
        ' of a line are kept in the same way.
        ResourcePSTResources.File1Not = "The file - "
        ResourcePSTResources.File2Not = "- could not be found"
        ResourcePSTResources.File3Not = "Please check the path."
        ' SelectPart (COMM006) and Selection (COMM001) are separate prompts; a translation for one
        ' leaves the other untouched.
        ResourcePSTResources.SelectPart = "Select ProSteel part"
        ' The part-type names start here with StandardSh at COMM007 and run to SinglePart at
        ' COMM046, in this order.
        ResourcePSTResources.StandardSh = "Standardshape"
        ResourcePSTResources.Plate = "Plate"
        ' The six Arc texts take COMM009 to COMM014, in the order they are listed.
        ResourcePSTResources.ArcCombiSh = "Arc Combi Shape"
        ResourcePSTResources.ArcDaWaSh = "Arc Roofpanel Shape"
        ResourcePSTResources.ArcPlate = "Arc Plate"
        ResourcePSTResources.ArcUserSh = "Arc User Shape"
        ResourcePSTResources.ArcStandardSh = "Arc Standard Shape"
        ResourcePSTResources.ArcWeldSh = "Arc Weld Shape"
        ResourcePSTResources.Assemblie = "Assembly"
        ResourcePSTResources.Benchmark = "Benchmark"
        ' COMM017 to COMM022 cover the polyline texts, with FlangedPlate at COMM019 between
        ' PolyDaWaSh and PolyUserSh.
        ResourcePSTResources.PolylCombiSh = "Combi Shape at Polyline"
        ResourcePSTResources.PolyDaWaSh = "Roofpanel Shape at Polyline"
        ResourcePSTResources.FlangedPlate = "Flanged Plate"
        ResourcePSTResources.PolyUserSh = "User Shape at Polyline"
        ResourcePSTResources.PolyStandardSh = "Standard Shape at Polyline"
        ResourcePSTResources.PolyWeldSh = "Weld Shape at Polyline"
        ResourcePSTResources.Bolt = "Bolt"
        ResourcePSTResources.Bracing = "Bracing"
        ResourcePSTResources.SpiralStair = "SpiralStair"
        ' CombiSh (COMM026) and DaWaSh (COMM027) are separate from their Arc and polyline forms;
        ' each of the three variants has its own key and its own default.
        ResourcePSTResources.CombiSh = "Combi Shape"
        ResourcePSTResources.DaWaSh = "Roofpanel Shape"
        ResourcePSTResources.Workframe = "WorkFrame"
        ResourcePSTResources.HandRail = "HandRail"
        ResourcePSTResources.ElevationFlag = "ElevationFlag"
        ResourcePSTResources.Ladder = "Ladder"
        ResourcePSTResources.Purlin = "Purlin"
        ResourcePSTResources.PositionFlag = "PositionFlag"
        ResourcePSTResources.ShapeDistribution = "Shape Distribution"
        ResourcePSTResources.SolidReference = "SolidReference"
        ResourcePSTResources.UserSh = "User Shape"
        ResourcePSTResources.SpecialPart = "Special Part"
        ResourcePSTResources.Stair = "Stair"
        ResourcePSTResources.VolumeBody = "Volume Body"
        ResourcePSTResources.BtTrain = "BtTrain"
        ResourcePSTResources.WeldFlag = "WeldFlag"
        ResourcePSTResources.WeldSh = "Weld Shape"
        ResourcePSTResources.ViewFrame = "Viewframe"
        ' MainPart, SubPart and SinglePart use COMM044, COMM045 and COMM046.
        ResourcePSTResources.MainPart = "MainPart"
        ResourcePSTResources.SubPart = "SubPart"
        ResourcePSTResources.SinglePart = "SinglePart"
        ' NoPSObject and Cancel are separate texts with separate keys (COMM047 and COMM002).
        ' Changing one does not change the other.
        ResourcePSTResources.NoPSObject = "No ProSteel Object in Selection"
        ' NoPosGroup uses COMM048 and NoAdobe COMM049, directly after NoPSObject at COMM047.
        ResourcePSTResources.NoPosGroup = "No Groups with Position Number found"
        ResourcePSTResources.NoAdobe = "Please install Adobe Reader"
        ResourcePSTResources.MainPartwithoutSubparts = "Mainpart without Subparts"
        ResourcePSTResources.ChangeFromViewPort = "Change to model or paper space for using this feature"


        ' Without the resource file the defaults are returned unchanged. PSTResourceFile() is
        ' evaluated again for the read below, so it must give the same path both times.
        If System.IO.File.Exists(PSTResourceFile()) = True Then
            ' l is the index into Records. As a Long it is compared with the Integer Length after
            ' widening, so the loop ends after the element at Length - 1.
            Dim l As Long
            ' Records gets one element per line, read with Encoding.Default, the system's default
            ' code page; letters outside ASCII in a translation show correctly only when the file
            ' is saved in that encoding.
            Dim Records() As String
            ' The counter is the only state carried from one line to the next; each field
            ' assignment depends on the current line alone.
            l = 0
            'Load all Names and Area in Resource file in Array
            Records = System.IO.File.ReadAllLines(PSTResourceFile(), System.Text.Encoding.Default)
            ' Every line is checked against every key, so lines with an unknown prefix, comments
            ' or blank lines are skipped. An empty file leaves all defaults in place.
            Do While l <= Records.Length - 1

                ' The key is the first seven characters of the line. Anything between them and the
                ' first "=" is ignored, so "COMM0010=x" also sets Selection. Mid takes up to 300
                ' characters starting at the "=", and Right then drops the "=" itself. For
                ' example, "COMM008=Blech" gives InStr 8, Mid "=Blech" (6 characters) and Right 5,
                ' which is "Blech". A value therefore keeps at most 299 characters and may itself
                ' contain further "=" signs. A matching line must contain an "=": without one
                ' InStr returns 0, and Mid with a start of 0 throws an ArgumentException.
                If Left(Records(l), 7) = "COMM001" Then ResourcePSTResources.Selection = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                ' A matching key with an empty value, such as "COMM002=", clears the text: InStr
                ' gives 8, Mid gives "=" with length 1, and Right with 0 gives an empty string, so
                ' the default is replaced by nothing rather than kept.
                If Left(Records(l), 7) = "COMM002" Then ResourcePSTResources.Cancel = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM003" Then ResourcePSTResources.File1Not = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM004" Then ResourcePSTResources.File2Not = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM005" Then ResourcePSTResources.File3Not = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)

                ' Each key overwrites its field, so if a key appears more than once in the file,
                ' the last line wins.
                If Left(Records(l), 7) = "COMM006" Then ResourcePSTResources.SelectPart = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                ' COMM001 to COMM051 follow the order of the defaults above, one key per field. A
                ' new text needs both a default and its own key line here.
                If Left(Records(l), 7) = "COMM007" Then ResourcePSTResources.StandardSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                ' Blanks are not stripped: "COMM008 = Blech" still matches, InStr finds "=" at 9,
                ' Mid gives "= Blech" (7 characters) and Right 6 gives " Blech" with a leading
                ' blank.
                If Left(Records(l), 7) = "COMM008" Then ResourcePSTResources.Plate = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                ' A long value is cut, not rejected: for a 400-character line with "=" at 8, Mid
                ' returns 300 characters starting at the "=", and Right keeps the last 299 of
                ' them.
                If Left(Records(l), 7) = "COMM009" Then ResourcePSTResources.ArcCombiSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM010" Then ResourcePSTResources.ArcDaWaSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM011" Then ResourcePSTResources.ArcPlate = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM012" Then ResourcePSTResources.ArcUserSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM013" Then ResourcePSTResources.ArcStandardSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM014" Then ResourcePSTResources.ArcWeldSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM015" Then ResourcePSTResources.Assemblie = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM016" Then ResourcePSTResources.Benchmark = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM017" Then ResourcePSTResources.PolylCombiSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM018" Then ResourcePSTResources.PolyDaWaSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM019" Then ResourcePSTResources.FlangedPlate = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM020" Then ResourcePSTResources.PolyUserSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM021" Then ResourcePSTResources.PolyStandardSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM022" Then ResourcePSTResources.PolyWeldSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM023" Then ResourcePSTResources.Bolt = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM024" Then ResourcePSTResources.Bracing = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM025" Then ResourcePSTResources.SpiralStair = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                ' A line shorter than seven characters, such as "COMM02", comes back whole from
                ' Left and so equals none of the seven-character keys.
                If Left(Records(l), 7) = "COMM026" Then ResourcePSTResources.CombiSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM027" Then ResourcePSTResources.DaWaSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM028" Then ResourcePSTResources.Workframe = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM029" Then ResourcePSTResources.HandRail = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM030" Then ResourcePSTResources.ElevationFlag = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM031" Then ResourcePSTResources.Ladder = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM032" Then ResourcePSTResources.Purlin = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM033" Then ResourcePSTResources.PositionFlag = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM034" Then ResourcePSTResources.ShapeDistribution = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM035" Then ResourcePSTResources.SolidReference = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM036" Then ResourcePSTResources.UserSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM037" Then ResourcePSTResources.SpecialPart = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM038" Then ResourcePSTResources.Stair = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM039" Then ResourcePSTResources.VolumeBody = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM040" Then ResourcePSTResources.BtTrain = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM041" Then ResourcePSTResources.WeldFlag = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM042" Then ResourcePSTResources.WeldSh = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM043" Then ResourcePSTResources.ViewFrame = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                ' A second "=" stays in the value: "COMM044=A=B" gives InStr 8, Mid "=A=B" (4
                ' characters), and Right 3 returns "A=B".
                If Left(Records(l), 7) = "COMM044" Then ResourcePSTResources.MainPart = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM045" Then ResourcePSTResources.SubPart = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM046" Then ResourcePSTResources.SinglePart = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM047" Then ResourcePSTResources.NoPSObject = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM048" Then ResourcePSTResources.NoPosGroup = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM049" Then ResourcePSTResources.NoAdobe = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                ' MainPartwithoutSubparts is read from COMM050 and ChangeFromViewPort from
                ' COMM051. A resource file that ends earlier leaves these two in English.
                If Left(Records(l), 7) = "COMM050" Then ResourcePSTResources.MainPartwithoutSubparts = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                If Left(Records(l), 7) = "COMM051" Then ResourcePSTResources.ChangeFromViewPort = Right(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300), Len(Mid(Records(l), InStr(Records(l), "=", CompareMethod.Binary), 300)) - 1)
                ' The counter only advances here, once per line, after all key checks for that
                ' line have run.
                l = l + 1
            Loop
        End If

        ' The result is filled in from scratch on every call; the file is read again each time and
        ' nothing is cached between calls.
        Return ResourcePSTResources
    End Function
End Class
End Namespace
