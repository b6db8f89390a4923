Imports StandIn

''' <summary>The commands without dialogs, on drawings the tests build.</summary>
Public Class PartCommandTests

    ''' <summary>
    ''' Every group gets the same name, number, notes, article and send number, so the swap tests
    ''' can check that these survive.
    ''' </summary>
    Private Shared Function Group(d As Drawing, main As Long, ParamArray subs As Long()) As SteelGroup
        Dim g As New SteelGroup With {.MainPart = main, .Name = "G", .Posnum = "7", .Note1 = "n1", .Note2 = "n2", .Article = "art", .Sendnum = "S9"}
        g.SubParts.AddRange(subs)
        d.Groups.Add(g)
        Return g
    End Function

    <Fact>
    Public Sub MirroredObjectsLeavesOnlyTheSelectedMirroredPartsVisible()
        Dim d = NewDrawing()
        AddPart(d, 1, 0).Mirrored = True
        AddPart(d, 2, 0)
        AddPart(d, 3, 0).Mirrored = True
        ' Only part 1 is both mirrored and selected; part 2 isn't mirrored and part 3 isn't
        ' selected, so both end up hidden.
        Type("PST_mirrored_objects", "1 2")
        Assert.Equal({True, False, False}, d.Objects.Select(Function(o) o.Visible))
    End Sub

    <Fact>
    Public Sub BackgroundColorShowsThePreference()
        Dim d = NewDrawing()
        d.ModelBackgroundColor = 16777215
        Type("PSW_Hintergrundfarbe")
        Assert.Equal("Aktuelle Hintergrundfarbe ist: 16777215", Host.Messages.Single())
    End Sub

    <Fact>
    Public Sub MainpartSwapMakesThePickedPartMainAndKeepsTheGroupData()
        Dim d = NewDrawing()
        For h = 1 To 5
            AddPart(d, h, 0)
        Next
        Group(d, 1, 2, 3)
        Group(d, 4, 5)
        ' The first pick, part 2, finds the group of main part 1; part 5 belongs to the other
        ' group and is refused with one message, and the third answer makes part 3 the new main
        ' part.
        Type("PST_mainpart_swap", "2", "5", "3")
        Assert.Equal("new main part must be selected from parts of the selected group", Host.Messages.Single())
        Dim g = d.GroupOf(3)
        Assert.Equal(3, g.MainPart)
        Assert.Equal({1L, 2L}, g.SubParts.OrderBy(Function(x) x))
        Assert.Equal({"G", "7", "n1", "n2", "art", "S9"}, {g.Name, g.Posnum, g.Note1, g.Note2, g.Article, g.Sendnum})
        ' The swap rebuilds the group in place rather than adding one, so two groups remain.
        Assert.Equal(2, d.Groups.Count)
        ' A cancelled second pick rebuilds the group as it was.
        Type("PSW_Hauptteil_wechseln", "5", "")
        g = d.GroupOf(5)
        Assert.Equal({4L, 5L}, {g.MainPart, g.SubParts.Single()})
        Assert.Equal({"G", "7", "S9"}, {g.Name, g.Posnum, g.Sendnum})
    End Sub

    <Fact>
    Public Sub MainpartSwapRefusesAPartOutsideAnyGroup()
        Dim d = NewDrawing()
        AddPart(d, 1, 0)
        ' Part 1 is in no group, so the pick is refused with one message.
        Type("PSW_Hauptteil_wechseln", "1")
        Assert.Equal("part is not a group part", Host.Messages.Single())
    End Sub

    <Fact>
    Public Sub UpdateGroupnameTakesTheMainPartsName()
        Dim d = NewDrawing()
        AddPart(d, 1, 2, "PL10")
        AddPart(d, 2, 0, "HEA")
        AddPart(d, 3, 0, "G")
        Group(d, 1, 2)
        Group(d, 3)
        ' Only the group whose main part is type 2 takes that part's name, PL10; the other group's
        ' name already equals its main part's name "G".
        Dim out = Type("PST_update_groupname", "1 2 3")
        Assert.Equal({"PL10", "G"}, d.Groups.Select(Function(g) g.Name))
        Assert.Contains("1 groups with a plate as main part have been updated", out)
    End Sub

    <Fact>
    Public Sub ColorFromLayerSetsByLayerAndBoltsTheirStyleColour()
        Dim d = NewDrawing()
        d.BoltStyles.Add(New BoltStyleData With {.Id = 50, .Name = "S", .ColorIndex = 2})
        AddPart(d, 1, 0).ColorIndex = 1
        With AddPart(d, 2, 3) : .ColorIndex = 1 : .BoltStyleId = 50 : End With
        AddPart(d, 3, 0).ColorIndex = 1
        ' Selected part 1 gets 256, selected bolt 2 takes its style's colour 2, and unselected
        ' part 3 keeps 1.
        Type("PST_Color_From_Layer", "1 2")
        Assert.Equal({256, 2, 1}, d.Objects.Select(Function(o) o.ColorIndex))
    End Sub

    <Fact>
    Public Sub ColorFromPartfamilySetsTheFamilyColour()
        Dim d = NewDrawing()
        d.PartFamilies.Add(New PartFamilyData With {.Name = "A", .ColorIndex = 30})
        d.BoltStyles.Add(New BoltStyleData With {.Id = 50, .Name = "S", .ColorIndex = 2})
        With AddPart(d, 4, 0) : .FamilyClass = 3 : .ColorIndex = 1 : End With
        AddPart(d, 1, 0).FamilyClass = 0
        AddPart(d, 2, 0).ColorIndex = 1
        AddPart(d, 3, 3).BoltStyleId = 50
        ' Part 1 with class 0 takes the only family's colour 30, part 2, whose class isn't set,
        ' gets 256, bolt 3 takes its style's colour 2, and part 4's class 3 has no family entry.
        Type("PSW_Farbe_von_Bauteilfamilie", "4 1 2 3")
        ' A family that can't be read leaves its part as it was, and the rest are still coloured.
        Assert.Equal({1, 30, 256, 2}, d.Objects.Select(Function(o) o.ColorIndex))
    End Sub

    Private Shared Function Modifications(o As SteelObject) As String
        ' The seven counts, in order: hole fields, cut planes, polycuts, outlets, facets, break
        ' edge as 1 or 0, and sub bodies.
        Return String.Join(",", New Object() {o.HoleFields.Count, o.CutPlanes, o.Polycuts, o.Outlets, o.Facets.Count, If(o.BreakEdgeTop, 1, 0), o.SubBodies})
    End Function

    <Theory>
    <InlineData("PST_Modifications_Holes_delete", "0,1,1,1,1,1,1")>
    <InlineData("PSW_Bearbeitung_Schnitte_entfernen", "1,0,1,1,1,1,1")>
    <InlineData("PST_Modifications_Polycuts_delete", "1,1,0,1,1,1,1")>
    <InlineData("PST_Modifications_outlets_delete", "1,1,1,0,1,1,1")>
    <InlineData("PST_Modifications_facet_delete", "1,1,1,1,0,1,1")>
    <InlineData("PST_Modifications_edges_delete", "1,1,1,1,1,0,1")>
    <InlineData("PST_Modifications_Boolean_delete", "1,1,1,1,1,1,0")>
    <InlineData("PSW_Bearbeitung_alle_entfernen", "0,0,0,0,0,0,0")>
    Public Sub ModificationsDeleteRemovesTheKindFromTheSelectedPartsOnly(command As String, left As String)
        ' Both parts carry one of every kind; only part 1 is selected, so part 2 must stay at all
        ' ones, and each expected string has a 0 where its command's kind was removed.
        Dim d = NewDrawing()
        For h = 1 To 2
            With AddPart(d, h, 2)
                .HoleFields.Add(New HoleFieldData With {.Handle = 10 + h})
                .CutPlanes = 1 : .Polycuts = 1 : .Outlets = 1 : .BreakEdgeTop = True : .SubBodies = 1
                .Facets.Add(New FacetData With {.Handle = 20 + h})
            End With
        Next
        Type(command, "1")
        Assert.Equal({left, "1,1,1,1,1,1,1"}, d.Objects.Select(AddressOf Modifications))
    End Sub

    <Fact>
    Public Sub DialogpositionResetDeletesOnlyTheWindowPositions()
        Dim d = NewDrawing()
        For Each f In {"PST_Layout_WndCfg.tmp", "PST_Layout_WndCfg.sve", "PST_Layout.tmp"}
            IO.File.WriteAllText(IO.Path.Combine(d.Settings.TempPath, f), "1")
        Next
        Type("PST_Dialogposition_reset")
        ' Both window-position files go, whatever their extension, while PST_Layout.tmp stays.
        Assert.Equal({"PST_Layout.tmp"}, IO.Directory.GetFiles(d.Settings.TempPath).Select(AddressOf IO.Path.GetFileName))
    End Sub

    <Fact>
    Public Sub ManualLooksForTheManualOfTheLanguageBesideTheHelpFile()
        Dim d = NewDrawing()
        Dim help = IO.Path.Combine(d.Settings.TempPath, "help")
        IO.Directory.CreateDirectory(help)
        d.Settings.HelpFile = help & "\ProSteel.chm"
        Type("PST_Manual")
        ' With no German resource path the English manual is looked for beside the help file and
        ' reported missing.
        Assert.Matches("^Die Datei - .*help\\ProSteelTools_EN.pdf - existiert nicht", Host.Messages.Single())
        ' Once the resource path contains Deutsch and the German manual exists, no missing-file
        ' message is expected.
        d.Settings.ResourcePath = "\x\Deutsch\Resource"
        IO.File.WriteAllText(help & "/ProSteelTools_DE.pdf", "%PDF-1.4")
        Host.Messages.Clear()
        Type("PSW_Hilfe")
        Assert.DoesNotContain(Host.Messages, Function(m) m.Contains("existiert nicht"))
    End Sub

    <Fact>
    Public Sub EinstellungenAppliesAndReportsTheSettingsFile()
        Dim d = NewDrawing()
        d.Settings.ConfigPath = d.Settings.TempPath
        d.Settings.EnableReturnForAll = False
        d.SystemVariables.Add(New SystemVariableData With {.Name = "OSMODE", .Value = "0"})
        d.SystemVariables.Add(New SystemVariableData With {.Name = "FILEDIA", .Value = "1", .Max = 1})
        IO.File.WriteAllLines(IO.Path.Combine(d.Settings.TempPath, "PST_MySettings.txt"),
            {"ANZEIGE_EINSTELLUNGEN=2", "OSMODE=39", "FILEDIA=2", "BACKGROUNDCOLOR=255", "ENABLERETURNFORALL=1", "EXPERTMODE=2", "CHECKDWG=3", "COMMANDLINE=1"})
        Dim out = Type("PST_EINSTELLUNGEN")
        Assert.Equal({"39", "1"}, d.SystemVariables.Select(Function(v) v.Value))
        Assert.Equal(255, d.ModelBackgroundColor)
        Assert.True(d.Settings.EnableReturnForAll)
        Assert.Equal(2, d.Settings.Flags("ExpertMode"))
        Assert.Contains("Autocadvariable OSMODE 39", out)
        Assert.Contains("Autocadvariable FILEDIA konnte nicht eingestellt werden", out)
        Assert.Contains("CHECKDWG konnte nicht eingestellt werden", out)
        Assert.Contains("_Commandline ", out)
        Assert.Contains("5 Einstellungen wurden übernommen", out)
        IO.File.Delete(IO.Path.Combine(d.Settings.TempPath, "PST_MySettings.txt"))
        ' With the settings file deleted, the command is expected to show one message naming the
        ' missing file.
        Type("PSW_Einstellungen")
        Assert.StartsWith("Die Datei -", Host.Messages.Single())
    End Sub

End Class
