Imports StandIn

''' <summary>
''' Each test builds a drawing with Session's helpers, types a command and its answers through Type,
''' then checks Host.Messages or the command-line text that Type returns.
''' </summary>
Public Class CommandTests

    <Fact>
    Public Sub WeightSumsTheSelectedPartsAndBolts()
        Dim d = NewDrawing()
        ' Part 4 stays out of the selection below, so its 999 must not reach any total.
        With AddPart(d, 1, 0) : .Length = 3000 : .Weight = 100 : End With
        With AddPart(d, 2, 2) : .Length = 400 : .Weight = 20 : End With
        With AddPart(d, 3, 3) : .Weight = 0.5 : End With
        AddPart(d, 4, 0).Weight = 999
        Type("PST_Weight", "1 2 3")
        Dim shown = Host.Messages.Single()
        Assert.StartsWith("3 Bauteile ausgewertet", shown)
        ' 100 + 20 + 0.5 gives 120.5; the type 3 object is counted as the one bolt, leaving 120.0,
        ' and only part 1's 3000 length is reported as 3.0m of profile.
        Assert.Contains("Gesamtgewicht beträgt:  120.5kg", shown)
        Assert.Contains("Gesamtgewicht ohne Schrauben beträgt: 120.0kg", shown)
        Assert.Contains("Gesamtgewicht der Schrauben (1) beträgt: 0.5kg", shown)
        Assert.Contains("Profile beträgt: 3.0m", shown)
    End Sub

    <Fact>
    Public Sub EmptyAnswerTakesAllPartsOnlyWithReturnForAll()
        Dim d = NewDrawing()
        AddPart(d, 1, 0).Weight = 10
        AddPart(d, 2, 0).Weight = 5
        ' The German command name runs the same routine; the empty answer takes both parts, 10 + 5
        ' = 15.0.
        Type("PSW_Gewicht", "")
        Assert.Contains("Gesamtgewicht beträgt:  15.0kg", Host.Messages.Single())
        d.Settings.EnableReturnForAll = False
        Host.Messages.Clear()
        ' With EnableReturnForAll off, the same empty answer cancels and the note goes to the
        ' command line, not to a message box.
        Assert.Contains("Cancel: No ProSteel Objects in selection", Type("PST_Weight", ""))
        Assert.Empty(Host.Messages)
    End Sub

    <Fact>
    Public Sub TestShowsThePickedPartsNameTwice()
        Dim d = NewDrawing()
        AddPart(d, 7, 0, "HEA200")
        Type("PST_test", "7")
        Assert.Equal({"HEA200", "HEA200"}, Host.Messages)
        Host.Messages.Clear()
        Type("PST_test", "")
        Assert.Empty(Host.Messages)
    End Sub

    Private Function GroupOf(d As Drawing, main As Long, posnum As String, ParamArray subs As Long()) As SteelGroup
        AddPart(d, main, 0)
        Dim g As New SteelGroup With {.MainPart = main, .Posnum = posnum}
        For Each s In subs
            AddPart(d, s, 2)
            g.SubParts.Add(s)
        Next
        d.Groups.Add(g)
        Return g
    End Function

    <Fact>
    Public Sub GroupRepositionNumbersTheSelectedGroupsInOrder()
        Dim d = NewDrawing()
        Dim a = GroupOf(d, 1, "30a", 11)
        Dim b = GroupOf(d, 2, "P}10", 12)
        Dim c = GroupOf(d, 3, "30a")
        Dim e = GroupOf(d, 4, "5")
        Dim f = GroupOf(d, 5, "")
        Dim g = GroupOf(d, 6, "30b")
        ' Start 100 and step 10 hand out 100, 110, 120 in number order: "P}10" keeps its prefix
        ' and gets 100, "30a" and "30b" take 110 and 120, unselected group 4 keeps "5" and the
        ' empty number stays empty.
        Dim out = Type("PST_GroupReposition", "GRPT001=100", "GRPT002=10", "GRPB001", "1 2 3 5 6 11")
        Assert.Equal({"P}100", "5", ""}, {b.Posnum, e.Posnum, f.Posnum})
        ' Same number text, same new number; 30a and 30b share a value but not a text.
        Assert.Equal(a.Posnum, c.Posnum)
        Assert.Equal({"110", "120"}, {a.Posnum, g.Posnum}.OrderBy(Function(p) p))
        Assert.Contains("4 groups renumbered", out)
    End Sub

    <Fact>
    Public Sub GroupRepositionRefusesAStepThatIsNotAPositiveWholeNumber()
        Dim d = NewDrawing()
        Dim a = GroupOf(d, 1, "7")
        ' Each refused step, 0 and then 1.5, is expected to show one message, and number 7 is left
        ' alone.
        Type("PSW_GruppenNeuPositionieren", "GRPT002=0", "GRPB001", "GRPT002=1.5", "GRPB001", "GRPB002")
        Assert.Equal(2, Host.Messages.Count)
        Assert.Equal("7", a.Posnum)
    End Sub

    <Fact>
    Public Sub SearchAndReplaceChangesTheChosenPropertyOfMatchingParts()
        Dim d = NewDrawing()
        AddPart(d, 1, 0, "HEA200").Note1 = "Stuetze alt"
        AddPart(d, 2, 0, "HEA200").Note1 = "Riegel"
        AddPart(d, 3, 0, "HEA200").Note1 = "alt"
        ' Choice 3 searches Note1: "Stuetze alt" becomes "Stuetze neu" by replacing the matched
        ' text, "Riegel" has no match, and part 3 matches but isn't selected.
        Dim out = Type("PST_Search_And_Replace", "SARC001=3", "SART001=alt", "SART002=neu", "SARB001", "1 2")
        Assert.Equal({"Stuetze neu", "Riegel", "alt"}, d.Objects.Select(Function(o) o.Note1))
        Assert.Equal("HEA200", d.Objects(0).Name)
        Assert.Contains("1 parts changed", out)
        ' With no search text set, pressing SARB001 is expected to show exactly one message.
        Type("PSW_Suchen_Und_Ersetzen", "SARB001", "SARB002")
        Assert.Single(Host.Messages)
    End Sub

End Class
