Imports StandIn

''' <summary>The modifications dialog (MODH001), its three tabs operated as the start program does.</summary>
Public Class ModificationsDialogTests

    ''' <summary>
    ''' Parts built here are of object type 2 and carry the given hole fields.
    ''' </summary>
    Private Shared Function Part(d As Drawing, handle As Long, ParamArray holes As HoleFieldData()) As SteelObject
        Dim o = AddPart(d, handle, 2)
        o.HoleFields.AddRange(holes)
        Return o
    End Function

    ''' <summary>
    ''' One hole per field unless a count is given; the other hole properties stay at their
    ''' defaults.
    ''' </summary>
    Private Shared Function Hole(handle As Long, diameter As Double, Optional holes As Integer = 1) As HoleFieldData
        Return New HoleFieldData With {.Handle = handle, .Diameter = diameter, .Holes = holes}
    End Function

    ''' <summary>
    ''' The facet type and both distances are taken as given; the second distance defaults to 0.
    ''' </summary>
    Private Shared Function Facet(handle As Long, type As Integer, d1 As Double, Optional d2 As Double = 0) As FacetData
        Return New FacetData With {.Handle = handle, .Type = type, .Distance1 = d1, .Distance2 = d2}
    End Function

    <Fact>
    Public Sub GeneralSearchLeavesThePartsWithACheckedKind()
        Dim d = NewDrawing()
        AddPart(d, 1, 0).CutPlanes = 1
        AddPart(d, 2, 2).SubBodies = 1
        AddPart(d, 3, 0)
        ' Part 1 has a cut plane and part 2 a sub body, and the search finds both; part 3 has no
        ' modification and is hidden.
        Type("PST_Modifications_Dialog", "MODO008=False", "MODO002=True", "MODO005=True", "MODB001", "1 2 3")
        Assert.Equal({True, True, False}, d.Objects.Select(Function(o) o.Visible))
    End Sub

    <Fact>
    Public Sub GeneralDeleteRemovesOnlyTheCheckedKinds()
        Dim d = NewDrawing()
        With AddPart(d, 1, 0) : .CutPlanes = 1 : .Outlets = 2 : .Facets.Add(Facet(11, 0, 5, 5)) : End With
        ' The cut plane survives because MODO002 is unchecked, while the outlets and the facet,
        ' whose options are not unchecked here, are removed.
        Type("PSW_Bearbeitung_Dialog", "MODO008=True", "MODO002=False", "MODO001=False", "MODO003=False", "MODO005=False", "MODO007=False", "MODB002", "1")
        Dim o = d.Objects(0)
        Assert.Equal({1, 0, 0}, {o.CutPlanes, o.Outlets, o.Facets.Count})
    End Sub

    <Fact>
    Public Sub HolesSearchFindsThePartsWithAMatchingHole()
        Dim d = NewDrawing()
        Part(d, 1, Hole(11, 18))
        Part(d, 2, Hole(12, 22))
        Part(d, 3, New HoleFieldData With {.Handle = 13, .Diameter = 18, .ThreadedHole = True})
        ' An empty answer searches every part; only part 1's plain 18 hole matches, since part 2's
        ' hole is 22 and part 3's 18 hole is threaded.
        Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiBohrung", "MODR002", "BoZuDurchmV=18", "MODB004", "")
        Assert.Equal({True, False, False}, d.Objects.Select(Function(o) o.Visible))
    End Sub

    <Fact>
    Public Sub HolesDeleteTakesTheHolesInTheDiameterRange()
        Dim d = NewDrawing()
        Part(d, 1, Hole(11, 14), Hole(12, 18), Hole(13, 26))
        ' Within the range 16 to 22 only the 18 hole falls, so 14 and 26 remain.
        Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiBohrung", "MODR003", "BoZuBereichMin=16", "BoZuBereichMax=22", "MODB005", "1")
        Assert.Equal({14.0, 26.0}, d.Objects(0).HoleFields.Select(Function(f) f.Diameter))
    End Sub

    <Fact>
    Public Sub HolesReplaceTurnsPlainHolesIntoCountersunkOnesWithANewDiameter()
        Dim d = NewDrawing()
        Part(d, 1, Hole(11, 18), New HoleFieldData With {.Handle = 12, .Diameter = 18, .MaximalLength = 10})
        Part(d, 2, Hole(13, 18))
        ' Only the plain field 11 becomes a 20 countersunk hole with depth 3 and angle 90; field
        ' 12 has a maximal length and stays as it was, and part 2 isn't selected.
        Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiBohrung", "MODR001", "MODC001=1", "MODR006", "BoErDMneuV=20",
             "BoErTiefeV=3", "BoErWinkelV=90", "MODB006", "1")
        Dim f = d.Objects(0).HoleFields
        Assert.Equal({20.0, 3.0, 90.0}, {f(0).Diameter, f(0).CounterSunkLength, f(0).CounterSunkSecond})
        Assert.Equal({18.0, 10.0, 0.0}, {f(1).Diameter, f(1).MaximalLength, f(1).CounterSunkSecond})
        ' A blank new diameter leaves the hole as it was.
        Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiBohrung", "MODR001", "MODC001=4", "MODR006", "BoErDMneuV=", "MODB006", "2")
        Dim h = d.Objects(1).HoleFields.Single()
        Assert.Equal({18.0, 0.0}, {h.Diameter, If(h.ThreadedHole, 1.0, 0.0)})
    End Sub

    <Fact>
    Public Sub HolesReplaceExplodesEveryMatchingHoleField()
        Dim d = NewDrawing()
        Part(d, 1, Hole(11, 18, 3), Hole(12, 22, 2))
        ' The 3 + 2 holes become five fields of one hole each; the order 18, 22, 18, 18, 22 keeps
        ' each original field in its place and appends the split-off holes after them.
        Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiBohrung", "MODR001", "MODC001=7", "MODB006", "1")
        Assert.Equal({18.0, 22.0, 18.0, 18.0, 22.0}, d.Objects(0).HoleFields.Select(Function(f) f.Diameter))
        Assert.All(d.Objects(0).HoleFields, Sub(f) Assert.Equal(1, f.Holes))
    End Sub

    <Fact>
    Public Sub ALeftoverAxisOptionTakesEveryCountersunkHoleAsItDoesForTheOtherKinds()
        Dim d = NewDrawing()
        Part(d, 1, New HoleFieldData With {.Handle = 11, .Diameter = 18, .CounterSunkSecond = 90})
        Part(d, 2, Hole(12, 18))
        ' MODR004 was chosen under the long-hole filter and stays chosen after switching to
        ' countersunk holes, where it takes every countersunk hole: part 1 is found and part 2's
        ' plain hole isn't.
        Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiLang", "MODR004", "BoFiSenk", "MODB004", "")
        Assert.Equal({True, False}, d.Objects.Select(Function(o) o.Visible))
        ' The delete button with the same leftover option removes the countersunk field from part
        ' 1.
        Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiLang", "MODR004", "BoFiSenk", "MODB005", "")
        Assert.Empty(d.Objects(0).HoleFields)
    End Sub

    <Fact>
    Public Sub FacetsSearchFindsTheChamfersOfTheGivenSize()
        Dim d = NewDrawing()
        AddPart(d, 1, 0).Facets.Add(Facet(11, 0, 10, 5))
        AddPart(d, 2, 0).Facets.Add(Facet(12, 0, 10, 10))
        AddPart(d, 3, 0).Facets.Add(Facet(13, 1, 10))
        ' Only the type 0 facet with distances 10 and 5 matches; the 10/10 facet and the type 1
        ' facet are hidden.
        Type("PST_Modifications_Dialog", "TabControl1=2", "FiFase", "MODR009", "FilterKa1nte=10", "FilterKa2nte=5", "MODB008", "")
        Assert.Equal({True, False, False}, d.Objects.Select(Function(o) o.Visible))
    End Sub

    <Fact>
    Public Sub FacetsDeleteRemovesTheConvexFillets()
        Dim d = NewDrawing()
        AddPart(d, 1, 0).Facets.AddRange({Facet(11, 1, 10), Facet(12, 0, 10, 10), Facet(13, 1, 15)})
        ' Delete removes both type 1 facets, 11 and 13, and keeps type 0 facet 12.
        Type("PST_Modifications_Dialog", "TabControl1=2", "Fikonvex", "MODR008", "MODB009", "1")
        Assert.Equal({12L}, d.Objects(0).Facets.Select(Function(f) f.Handle))
    End Sub

    <Fact>
    Public Sub FacetsReplaceTurnsChamfersIntoConcaveFilletsOfTheNewSize()
        Dim d = NewDrawing()
        AddPart(d, 1, 0).Facets.AddRange({Facet(11, 0, 10, 10), Facet(12, 1, 8)})
        ' The type 0 chamfer becomes type 2 with distance 6, while the type 1 facet keeps its type
        ' and 8.
        Type("PST_Modifications_Dialog", "TabControl1=2", "FiFase", "MODR008", "MODC002=2", "MODR012", "ErKan1te=6", "MODB010", "1")
        Dim f = d.Objects(0).Facets
        Assert.Equal({2.0, 6.0}, {f(0).Type, f(0).Distance1})
        Assert.Equal({1.0, 8.0}, {f(1).Type, f(1).Distance1})
    End Sub

    <Fact>
    Public Sub BadSizesAreRefused()
        Dim d = NewDrawing()
        Part(d, 1, Hole(11, 18))
        ' "abc" in the axis field cancels with a note on the command line, not a message box.
        Dim out = Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiLang", "MODR004", "BoZuAchseV=abc", "MODB004")
        Assert.Contains("Cancel: no parts selected or the input is not a number", out)
        ' A minimum of 20 above a maximum of 10 is refused with one message, and the hole field is
        ' kept.
        Type("PST_Modifications_Dialog", "TabControl1=1", "BoFiBohrung", "MODR003", "BoZuBereichMin=20", "BoZuBereichMax=10", "MODB005")
        Assert.Equal("The minimum must not be greater than the maximum", Host.Messages.Single())
        Assert.Single(d.Objects(0).HoleFields)
    End Sub

    <Fact>
    Public Sub ReplaceButtonGetsItsCaptionBackAfterExplode()
        NewDrawing()
        ' Choosing 7 and then 0 must give the replace button its caption back; the window is read
        ' and closed on the window thread.
        Type("PST_Modifications_Dialog", "TabControl1=1", "MODC001=7", "MODC001=0")
        OnUi(Sub()
                 Dim f = Application.OpenForms("MODH001")
                 Assert.Equal("Ersetzen", f.Controls.Find("MODB006", True)(0).Text)
                 f.Close()
             End Sub)
    End Sub

End Class
