' Stand-in for the steel extension's .NET API: only the members the plug-in calls, each working
' on the objects of the open drawing (StandIn.Host.Drawing).
Imports StandIn

Namespace Bentley.ProStructures
    ''' <summary>Which objects a selection may take. The flags name groups of object types
    ''' (SolidModels: every part with a modelled body); None (0), AllObjects and All (every
    ''' object-type flag) let every object through.</summary>
    <Flags>
    Public Enum SelectionFilter
        None = 0
        AllObjects = 1
        Beams = 2
        Profile = 2
        Plates = 4
        Plate = 4
        Bolt = 8
        Weld = 16
        SolidModels = 32
        Solid = 32
        SolidPrimitives = 64
        Primitive = 64
        Handrails = 128
        BeamParametric = 256
        Assembly = 512
        Pad = 1024
        LayoutLength = 2048
        All = Beams Or Plates Or Bolt Or Weld Or SolidModels Or SolidPrimitives Or Handrails Or BeamParametric Or Assembly Or Pad Or LayoutLength
        Cnc = Beams Or Plates
        Standard_Parts = Beams Or Plates Or Bolt Or Weld Or SolidModels Or SolidPrimitives
        SelectPartObjects = Standard_Parts
    End Enum

    Public Enum FacetType
        FctChamfer = 0
        FctConvexFillet = 1
        FctConcaveFillet = 2
    End Enum

    ''' <summary>Object kinds by the numbers of PsObjectProperties.ObjectType.</summary>
    Public Enum ObjectType
        BaseBeam = 0
        Column = 1
        BasePlate = 2
        Bolt = 3
        Block = 4
        BeamParametric = 6
        Connector = 7
        Corner = 8
        EndCap = 9
        Fitting = 10
        Foundation = 11
        PAssembly = 26
        Rebar = 27
        ClippingVolume = 32
        Penetration = 33
        Daylight = 34
        ConnectionGroup = 38
        BoltModifier = 111
        GroupMarkPart = 1000
    End Enum

    Public Enum ComparePosition
        cpFALSE = 0
        cpTRUE = 1
        cpNOEQUAL = 2
    End Enum

    Public Enum ExpertMode
        eNormal = 0
        eExpert = 1
        eSuperExpert = 2
    End Enum

    Public Enum PsObjectDisplayMode
        ObjectDisplayNone = 0
        ObjectDisplayAll = 1
        ObjectDisplayText = 2
        ObjectDisplayImageOnline = 3
        ObjectDisplayImageDiagonal = 4
        ObjectDisplayWireFrame = 5
    End Enum

    Public Enum PsHoleDisplayMode
        HoleDisplayNormal = 0
        HoleDisplayOff = 1
        HoleDisplayStandard = 2
        HoleDisplayImageDiagonal = 3
        HoleDisplayImageOnline = 4
    End Enum

    Public Enum PsOpenMode
        ForRead = 0
        ForWrite = 1
    End Enum

    Public Enum Modeller
        ModellerAcis = 0
        ModellerDotNet = 1
    End Enum

    Public Enum ModelBuild
        BuildBody = 0
        BuildModellerAtStartUp = 1
        OnlyNormal = 2
    End Enum

    Friend Module Types
        ''' <summary>The object types each filter flag stands for.</summary>
        Public Function Matches(filter As SelectionFilter, objectType As Integer) As Boolean
            If filter = SelectionFilter.None OrElse filter = SelectionFilter.All OrElse (filter And SelectionFilter.AllObjects) <> 0 Then Return True
            Dim groups As New Dictionary(Of SelectionFilter, Integer()) From {
                {SelectionFilter.Beams, {0, 1, 6, 7, 8, 9, 10, 11, 26, 27, 28, 29}},
                {SelectionFilter.Plates, {2, 33, 34}},
                {SelectionFilter.Bolt, {3}},
                {SelectionFilter.Weld, {35, 36, 37}},
                {SelectionFilter.SolidModels, {0, 1, 2, 4, 6, 7, 8, 9, 10, 11, 26, 27, 28, 29, 32, 33, 34}},
                {SelectionFilter.SolidPrimitives, {111}},
                {SelectionFilter.Handrails, {103}},
                {SelectionFilter.BeamParametric, {100, 102, 105, 106, 107, 110}},
                {SelectionFilter.Assembly, {38}},
                {SelectionFilter.Pad, {20, 21, 25}},
                {SelectionFilter.LayoutLength, {22, 39, 101}}}
            For Each g In groups
                If (filter And g.Key) <> 0 AndAlso g.Value.Contains(objectType) Then Return True
            Next
            Return False
        End Function

        Public Function Find(handle As Long) As SteelObject
            Dim o = Host.Drawing.FindObject(handle)
            If o Is Nothing Then Throw New Autodesk.AutoCAD.Runtime.Exception("eInvalidObjectId " & handle)
            Return o
        End Function
    End Module
End Namespace

Namespace Bentley.ProStructures.CadSystem
    Public Class PsApplication
        Public ReadOnly Property GlobalSettings As New PsGlobalSettings
    End Class

    ''' <summary>The extension's global settings, kept in the drawing. TempPath(True) asks for
    ''' the folder with a trailing backslash.</summary>
    Public Class PsGlobalSettings
        Private ReadOnly Property S As GlobalSettingsData
            Get
                Return Host.Drawing.Settings
            End Get
        End Property
        Public ReadOnly Property ResourcePath As String
            Get
                Return Host.FullPath(S.ResourcePath)
            End Get
        End Property
        Public ReadOnly Property TempPath(Optional withBackslash As Boolean = False) As String
            Get
                Return Host.FullPath(S.TempPath) & If(withBackslash, "\", "")
            End Get
        End Property
        Public ReadOnly Property HelpFile As String
            Get
                Return Host.FullPath(S.HelpFile)
            End Get
        End Property
        Public ReadOnly Property ConfigPath As String
            Get
                Return Host.FullPath(S.ConfigPath)
            End Get
        End Property
        Public Property EnableReturnForAll As Boolean
            Get
                Return S.EnableReturnForAll
            End Get
            Set(value As Boolean)
                S.EnableReturnForAll = value
            End Set
        End Property
        Public Property ExpertMode As ExpertMode
            Get
                Return CType(S.Flags("ExpertMode"), ExpertMode)
            End Get
            Set(value As ExpertMode)
                S.Flags("ExpertMode") = value
            End Set
        End Property
        Public Property ClearGroupPosnum As ComparePosition
            Get
                Return CType(S.Flags("ClearGroupPosnum"), ComparePosition)
            End Get
            Set(value As ComparePosition)
                S.Flags("ClearGroupPosnum") = value
            End Set
        End Property
        Public Property ClearPosnum As ComparePosition
            Get
                Return CType(S.Flags("ClearPosnum"), ComparePosition)
            End Get
            Set(value As ComparePosition)
                S.Flags("ClearPosnum") = value
            End Set
        End Property
        Public Property LinksActiveUpdate As Integer
            Get
                Return S.Flags("LinksActiveUpdate")
            End Get
            Set(value As Integer)
                S.Flags("LinksActiveUpdate") = value
            End Set
        End Property
        Public Property CheckDWG As Boolean
            Get
                Return S.Flags("CheckDWG") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("CheckDWG") = If(value, 1, 0)
            End Set
        End Property
        Public Property ClearReferences As Boolean
            Get
                Return S.Flags("ClearReferences") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("ClearReferences") = If(value, 1, 0)
            End Set
        End Property
        Public Property DeleteUselessLinks As Boolean
            Get
                Return S.Flags("DeleteUselessLinks") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("DeleteUselessLinks") = If(value, 1, 0)
            End Set
        End Property
        Public Property DrawWorkFrameAtHide As Boolean
            Get
                Return S.Flags("DrawWorkFrameAtHide") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("DrawWorkFrameAtHide") = If(value, 1, 0)
            End Set
        End Property
        Public Property EnableCrossBolting As Boolean
            Get
                Return S.Flags("EnableCrossBolting") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("EnableCrossBolting") = If(value, 1, 0)
            End Set
        End Property
        Public Property EnableDoubleClick As Boolean
            Get
                Return S.Flags("EnableDoubleClick") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("EnableDoubleClick") = If(value, 1, 0)
            End Set
        End Property
        Public Property EnableRSSReader As Boolean
            Get
                Return S.Flags("EnableRSSReader") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("EnableRSSReader") = If(value, 1, 0)
            End Set
        End Property
        Public Property EnableStaggedDialogs As Boolean
            Get
                Return S.Flags("EnableStaggedDialogs") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("EnableStaggedDialogs") = If(value, 1, 0)
            End Set
        End Property
        Public Property FreeHoleDiameterInput As Boolean
            Get
                Return S.Flags("FreeHoleDiameterInput") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("FreeHoleDiameterInput") = If(value, 1, 0)
            End Set
        End Property
        Public Property FreePlateThickInput As Boolean
            Get
                Return S.Flags("FreePlateThickInput") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("FreePlateThickInput") = If(value, 1, 0)
            End Set
        End Property
        Public Property GroupSelectable As Boolean
            Get
                Return S.Flags("GroupSelectable") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("GroupSelectable") = If(value, 1, 0)
            End Set
        End Property
        Public Property ModifyFlagWhenPosnum As Boolean
            Get
                Return S.Flags("ModifyFlagWhenPosnum") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("ModifyFlagWhenPosnum") = If(value, 1, 0)
            End Set
        End Property
        Public Property PlateClipping As Boolean
            Get
                Return S.Flags("PlateClipping") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("PlateClipping") = If(value, 1, 0)
            End Set
        End Property
        Public Property ShapeClipping As Boolean
            Get
                Return S.Flags("ShapeClipping") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("ShapeClipping") = If(value, 1, 0)
            End Set
        End Property
        Public Property UnitDialog As Boolean
            Get
                Return S.Flags("UnitDialog") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("UnitDialog") = If(value, 1, 0)
            End Set
        End Property
        Public Property UseAlternativeIcons As Boolean
            Get
                Return S.Flags("UseAlternativeIcons") <> 0
            End Get
            Set(value As Boolean)
                S.Flags("UseAlternativeIcons") = If(value, 1, 0)
            End Set
        End Property
    End Class
End Namespace

Namespace Bentley.ProStructures.Drawing
    ''' <summary>A set of object ids: picked at the prompt, taken from the whole drawing, or
    ''' filled by the code.</summary>
    Public Class PsSelection
        Private ReadOnly ids As New List(Of Long)
        Private filter As SelectionFilter = SelectionFilter.None

        Public Sub SetSelectionFilter(filter As SelectionFilter)
            Me.filter = filter
        End Sub

        ''' <summary>Asks for objects: the answer holds ids separated by blanks. Handles that
        ''' are not in the drawing or not let through by the filter are dropped. Returns how many
        ''' were taken; 0 for an empty answer.</summary>
        Public Function SelectObjects(prompt As String, Optional mode As Long = 0) As Long
            ids.Clear()
            For Each word In Host.Prompt(prompt).Split({" "c, ","c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                Dim h As Long
                If Long.TryParse(word, h) Then
                    Dim o = Host.Drawing.FindObject(h)
                    If o IsNot Nothing AndAlso Matches(filter, o.ObjectType) AndAlso Not ids.Contains(h) Then ids.Add(h)
                End If
            Next
            Return ids.Count
        End Function

        Public Function SelectAllObjects() As Long
            ids.Clear()
            For Each o In Host.Drawing.Objects
                If Matches(filter, o.ObjectType) Then ids.Add(o.Handle)
            Next
            Return ids.Count
        End Function

        ''' <summary>Asks for one object; returns its handle, or 0 when none is given.</summary>
        Public Function PickObject(prompt As String) As Long
            For Each word In Host.Prompt(prompt).Split({" "c, ","c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                Dim h As Long
                If Long.TryParse(word, h) AndAlso Host.Drawing.FindObject(h) IsNot Nothing Then Return h
            Next
            Return 0
        End Function

        Public Sub AddObject(handle As Long)
            If Not ids.Contains(handle) Then ids.Add(handle)
        End Sub

        Public ReadOnly Property ObjectCount As Long
            Get
                Return ids.Count
            End Get
        End Property

        Public ReadOnly Property SelectedObject(index As Long) As Long
            Get
                Return ids(CInt(index))
            End Get
        End Property
    End Class

    Public Class PsDrawingProperties
        ''' <summary>Ends the display update; the stand-in has no screen to lock.</summary>
        Public Shared Sub DisplayLock()
        End Sub

        Public Sub GetDetailStyleArray()
        End Sub

        Public ReadOnly Property DetailStyleCount As Long
            Get
                Return Host.Drawing.DetailStyles.Count
            End Get
        End Property
    End Class
End Namespace
