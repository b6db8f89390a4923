Imports StandIn

''' <summary>The group display tool (GRDH001) and the SAT export (EXPH001).</summary>
Public Class GroupAndExportTests

    ''' <summary>Groups 11/12/13 numbered 3, 1, 2 (main parts 11, 12, 13 with sub parts 21, 22,
    ''' 23), group 14 numbered "P}1", and a bolt 30.</summary>
    Private Shared Function Groups() As Drawing
        ' Each group gets a main part of weight 10 and one sub part whose handle is 10 higher,
        ' named "M" and "S" plus the main handle.
        Dim d = NewDrawing()
        For Each g In {(11L, "3"), (12L, "1"), (13L, "2"), (14L, "P}1")}
            AddPart(d, g.Item1, 0, "M" & g.Item1).Weight = 10
            AddPart(d, g.Item1 + 10, 2, "S" & g.Item1).Weight = 1
            d.Groups.Add(New SteelGroup With {.MainPart = g.Item1, .Posnum = g.Item2, .Name = "G" & g.Item1, .SubParts = New List(Of Long) From {g.Item1 + 10}})
        Next
        AddPart(d, 30, 3)
        Return d
    End Function

    Private Shared Function Visible(d As Drawing) As Long()
        ' Handles come out in the drawing's object order, which the assertions rely on.
        Return d.Objects.Where(Function(o) o.Visible).Select(Function(o) o.Handle).ToArray()
    End Function

    <Fact>
    Public Sub GroupDisplayStepsThroughTheGroupsInNumberOrder()
        Dim d = Groups()
        d.Groups(0).Posnum = "3a"
        ' Group 11 is renumbered "3a"; the selection holds three numbered groups and bolt 30, so
        ' the dialog starts at the lowest number, 1 (group 12 with its sub part), and counts 3
        ' groups.
        Dim out = Type("PST_Groupdisplaytool", "11 12 13 30", "GRD_PosNum", "GRD_PartCount", "GroupCount")
        Assert.Contains("GRD_PosNum=1" & vbLf & "GRD_PartCount=2" & vbLf & "GroupCount=3", out)
        Assert.Equal({12L, 22L}, Visible(d))
        ' Next goes 1, 2, 3a and back returns to 2, so "3a" sorts after "2".
        out = Type("GRDB002", "GRD_PosNum", "GRDB002", "GRD_PosNum", "GRDB001", "GRD_PosNum")
        Assert.Contains("GRD_PosNum=2" & vbLf & "GRD_PosNum=3a" & vbLf & "GRD_PosNum=2", out)
        Assert.Equal({13L, 23L}, Visible(d))
        ' Stepping past the last group closes the dialog and leaves just the selected handles
        ' visible; sub parts 21 to 23 were not typed in the selection and stay hidden.
        Type("GRDB002", "GRDB002")
        Assert.Equal({11L, 12L, 13L, 30L}, Visible(d))
        OnUi(Sub() Assert.Null(Application.OpenForms("GRDH001")))
    End Sub

    <Fact>
    Public Sub GroupDisplayTogetherShowsEveryGroupOfTheNumberAndChangesThemAll()
        Dim d = Groups()
        d.Groups(2).Posnum = "1"
        ' Groups 12 and 13 now share number 1; in the together mode, stepping back shows both of
        ' them with their sub parts.
        Type("PSW_Baugruppenanzeige", "11 12 13", "GRDB002", "GRDR002", "GroupCount", "GRDB001")
        Assert.Equal({12L, 13L, 22L, 23L}, Visible(d).OrderBy(Function(h) h))
        ' The name typed here goes to both groups of number 1; the group count reads 2 numbers in
        ' the together mode and 3 groups after GRDR001 returns to single mode.
        Dim out = Type("GroupCount", "GRD_Name=Rahmen", "GRDB004", "GRDB002", "GRD_PosNum", "GRDR001", "GroupCount", "GRDB003")
        Assert.Contains("GroupCount=2", out)
        Assert.Contains("GRD_PosNum=3", out)
        Assert.Contains("GroupCount=3", out)
        Assert.Equal({"G11", "Rahmen", "Rahmen", "G14"}, d.Groups.Select(Function(g) g.Name))
        Assert.Equal({11L, 12L, 13L}, Visible(d))
    End Sub

    <Fact>
    Public Sub GroupDisplayBackInSingleModeHidesTheGroupsShownTogether()
        Dim d = Groups()
        d.Groups(0).Posnum = "P}1"
        d.Groups(1).Posnum = "P}1"
        d.Groups(2).Posnum = "1"
        ' Back in single mode only the first group and its sub part stay shown, and the back
        ' button is disabled there.
        Dim out = Type("PST_Groupdisplaytool", "11 12 13", "GRDB002", "GRDR002", "GRDR001", "GRDB001")
        Assert.Equal({11L, 21L}, Visible(d))
        Assert.Contains("GRDB001 is not visible or not enabled", out)
        ' Closing the dialog here keeps it from staying open into the next test.
        Type("GRDB003")
    End Sub

    <Fact>
    Public Sub GroupDisplayWithoutNumberedGroupsSaysSo()
        Dim d = NewDrawing()
        AddPart(d, 1, 0)
        Assert.Contains("No Groups with Position Number found", Type("PST_Groupdisplaytool", "1"))
    End Sub

    <Fact>
    Public Sub ExportWritesOneFilePerPartAndKeepsExistingFiles()
        Dim d = Groups()
        Dim folder = d.Settings.TempPath & "\out"
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(folder & "\M11.sat", "mine")
        ' Files are named after the parts; the existing M11.sat keeps its text "mine" and only
        ' M12.sat is newly written.
        Type("PST_Export_SAT", "SAT_pfad", folder, "EXPR002", "EXPC001=0", "EXPC002=0", "EXPC003=0", "EXPB001", "11 12")
        Assert.Equal({"M11.sat", "M12.sat"}, IO.Directory.GetFiles(folder).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(f) f))
        Assert.Equal("mine", IO.File.ReadAllText(folder & "\M11.sat"))
        ' The test expects the second line of the written file to end with a tab and the part
        ' name.
        Assert.EndsWith(vbTab & "M12", IO.File.ReadAllLines(folder & "\M12.sat")(1))
    End Sub

    <Fact>
    Public Sub ExportPerPositionNumberWritesAllGroupsOfANumberIntoOneFile()
        Dim d = Groups()
        d.Groups(0).Posnum = "3a"
        d.Groups(2).Posnum = "1"
        Dim folder = d.Settings.TempPath & "\out"
        IO.Directory.CreateDirectory(folder)
        ' Groups 12 and 13 share number 1, so both go into 1.sat, and group 11 goes into 3a.sat.
        Type("PSW_Export_SAT", "SAT_pfad", folder, "EXPR003", "EXPO004=True", "EXPC004=1", "EXPC005=0", "EXPC006=0", "EXPB001", "11 12 13")
        Assert.Equal({"1.sat", "3a.sat"}, IO.Directory.GetFiles(folder).Select(AddressOf IO.Path.GetFileName).OrderBy(Function(f) f))
        Assert.Equal(5, IO.File.ReadAllLines(folder & "\1.sat").Length)
    End Sub

    <Fact>
    Public Sub ExportRefusesAMissingOrUnknownFolder()
        Dim d = Groups()
        ' An empty folder text is refused before any selection prompt, with exactly one message.
        Type("PST_Export_SAT", "SAT_pfad_txt=", "EXPB001")
        Assert.Equal("Please choose the target folder", Host.Messages.Single())
        Host.Messages.Clear()
        ' The folder answer names a folder that was never created, so the export button refuses;
        ' EXPB002 is pressed afterwards.
        Type("SAT_pfad", d.Settings.TempPath & "\missing", "EXPB001", "EXPB002")
        Assert.Equal("The folder does not exist, please check the path", Host.Messages.Single())
    End Sub

End Class
