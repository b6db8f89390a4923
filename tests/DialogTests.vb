Imports StandIn

''' <summary>The show-all, display and object filter dialogs, operated as the start program does.</summary>
Public Class DialogTests

    <Fact>
    Public Sub ShowAllDoesWhatEachCheckedOptionSays()
        Dim d = NewDrawing()
        d.AreaClasses.Add(New ClassData With {.Name = "A", .Visible = False})
        d.DisplayClasses.Add(New ClassData With {.Name = "D", .Visible = False})
        d.Layers.Add(New LayerData With {.Name = "L", .IsOff = True, .IsFrozen = True, .IsLocked = True})
        AddPart(d, 1, 0).Visible = False
        ' Checked options show the hidden area class, the hidden part and unlock and switch on the
        ' layer, while the unchecked ones leave the display class hidden and the layer frozen.
        Type("PST_show_all", "SALO001=True", "SALO002=False", "SALO003=True", "SALO004=True", "SALO005=False", "SALO006=True", "SALB001")
        Assert.True(d.AreaClasses(0).Visible)
        Assert.False(d.DisplayClasses(0).Visible)
        Assert.True(d.Objects(0).Visible)
        Assert.Equal({False, True, False}, {d.Layers(0).IsOff, d.Layers(0).IsFrozen, d.Layers(0).IsLocked})
    End Sub

    <Fact>
    Public Sub LayoutWritesTheChosenDisplayToTheSelectedParts()
        Dim d = NewDrawing()
        AddPart(d, 1, 0)
        AddPart(d, 2, 2)
        AddPart(d, 3, 0)
        ' Parts 1 and 2 are selected, so only they take display mode 5, hole mode 2 and the axis
        ' option; part 3 keeps its defaults.
        Type("PSW_Darstellung", "LAYC001=5", "LAYC002=2", "LAYO001=True", "LAYO004=True", "LAYO002=False", "LAYB001", "1 2")
        Assert.Equal({5, 5, 0}, d.Objects.Select(Function(o) o.ObjectDisplayMode))
        Assert.Equal({2, 2, 0}, d.Objects.Select(Function(o) o.HoleDisplayMode))
        Assert.Equal({True, True, False}, d.Objects.Select(Function(o) o.ECSAxisMode))
        ' Each selected part is expected to be rebuilt exactly twice.
        Assert.Equal({2, 2, 0}, d.Objects.Select(Function(o) o.BodyRebuilds))
    End Sub

    <Fact>
    Public Sub LayoutRestoresWhatWasSetAndWhereTheWindowWas()
        Dim d = NewDrawing()
        ' The empty answer ends the first run; the choices made there must come back when the
        ' dialog opens again.
        Type("PST_Layout", "LAYC001=4", "LAYO001=True", "LAYO003=True", "LAYB001", "")
        Dim position = IO.Path.Combine(d.Settings.TempPath, "PST_Layout_WndCfg.tmp")
        IO.File.WriteAllLines(position, {"37", "41"})
        ' A bare control name writes its value or state to the command line, so the output shows
        ' what LAYC001 and LAYO003 hold.
        Dim out = Type("PST_Layout", "LAYC001", "LAYO003")
        Assert.Contains("LAYC001=Image diagonal", out)
        Assert.DoesNotContain("LAYO003 is not visible", out)
        OnUi(Sub()
                 Dim f = Application.OpenForms("LAYH001")
                 ' The two lines written to the position file come back as the window's left and
                 ' top.
                 Assert.Equal({37, 41}, {f.Left, f.Top})
                 f.Close()
             End Sub)
        ' The second line is itself a command, so after the reset deletes the position file the
        ' dialog opens again with no stored position and is expected near the middle of the
        ' screen.
        Type("PST_Dialogposition_reset", "PST_Layout")
        Assert.False(IO.File.Exists(position))
        OnUi(Sub()
                 Dim f = Application.OpenForms("LAYH001")
                 Assert.InRange(f.Left, Screen.PrimaryScreen.WorkingArea.Width \ 2 - f.Width, Screen.PrimaryScreen.WorkingArea.Width \ 2)
                 f.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub ObjectbasedFilterLeavesThePartsSharingTheValue()
        Dim d = NewDrawing()
        d.Materials.Add(New MaterialData With {.Id = 4, .Name = "S355"})
        AddPart(d, 1, 0, "A").Material = 4
        AddPart(d, 2, 2, "B").Material = 4
        AddPart(d, 3, 0, "A")
        ' Part 1's material id 4 is shown by its name from the drawing's material list; the search
        ' then leaves parts 1 and 2, which share material 4, visible and hides part 3.
        Dim out = Type("PST_objectbased_filter", "1", "Material", "TabControl1=1", "Material", "MaterialSuche")
        Assert.Contains("Material=S355", out)
        Assert.Equal({True, True, False}, d.Objects.Select(Function(o) o.Visible))
    End Sub

    <Fact>
    Public Sub ObjectbasedFilterDisablesTheSearchOfMissingValues()
        Dim d = NewDrawing()
        AddPart(d, 1, 0)
        ' Part 1 has an empty name, so its name search is expected to be disabled.
        Dim out = Type("PST_objectbased_filter", "1", "BauteilnameSuche", "OBSB001")
        Assert.Contains("BauteilnameSuche is not visible or not enabled", out)
        d.TileMode = False
        d.ActiveViewport = "2"
        ' Outside tile mode with viewport "2" active the command refuses with a single message.
        Type("PST_objectbased_filter")
        Assert.Equal("Change to model or paper space for using this feature", Host.Messages.Single())
    End Sub

End Class
