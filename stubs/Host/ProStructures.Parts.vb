' Stand-in for the steel extension's .NET API (object and group properties, groups, classes,
' families, materials, transactions, bolts): only the members the plug-in calls, each working on
' the objects of the open drawing (StandIn.Host.Drawing).
Imports StandIn
Imports Bentley.ProStructures.Drawing

Namespace Bentley.ProStructures.Property
    ''' <summary>The properties of one object: readFrom copies them out of the drawing, writeTo
    ''' puts them into an object of the drawing.</summary>
    Public Class PsObjectProperties
        Private data As New SteelObject

        Public Sub readFrom(handle As Long)
            data = Find(handle).Copy()
        End Sub

        Public Sub writeTo(handle As Long)
            data.CopyPropertiesTo(Find(handle))
        End Sub

        ''' <summary>Takes the object's current data again after the model changed it.</summary>
        Public Sub UpdateObjectData(handle As Long)
            readFrom(handle)
        End Sub

        Public ReadOnly Property ObjectType As Integer
            Get
                Return data.ObjectType
            End Get
        End Property
        Public Property Name As String
            Get
                Return data.Name
            End Get
            Set(value As String)
                data.Name = value
            End Set
        End Property
        Public Property Posnum As String
            Get
                Return data.Posnum
            End Get
            Set(value As String)
                data.Posnum = value
            End Set
        End Property
        Public Property Sendnum As String
            Get
                Return data.Sendnum
            End Get
            Set(value As String)
                data.Sendnum = value
            End Set
        End Property
        Public Property Originalnum As String
            Get
                Return data.Originalnum
            End Get
            Set(value As String)
                data.Originalnum = value
            End Set
        End Property
        Public Property Note1 As String
            Get
                Return data.Note1
            End Get
            Set(value As String)
                data.Note1 = value
            End Set
        End Property
        Public Property Note2 As String
            Get
                Return data.Note2
            End Get
            Set(value As String)
                data.Note2 = value
            End Set
        End Property
        Public Property Article As String
            Get
                Return data.Article
            End Get
            Set(value As String)
                data.Article = value
            End Set
        End Property
        Public Property Material As Long
            Get
                Return data.Material
            End Get
            Set(value As Long)
                data.Material = value
            End Set
        End Property
        Public Property DisplayClass As Long
            Get
                Return data.DisplayClass
            End Get
            Set(value As Long)
                data.DisplayClass = value
            End Set
        End Property
        Public Property AreaClass As Long
            Get
                Return data.AreaClass
            End Get
            Set(value As Long)
                data.AreaClass = value
            End Set
        End Property
        Public Property FamilyClass As Long
            Get
                Return data.FamilyClass
            End Get
            Set(value As Long)
                data.FamilyClass = value
            End Set
        End Property
        Public ReadOnly Property DetailStyleId As Long
            Get
                Return data.DetailStyleId
            End Get
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return data.Length
            End Get
        End Property
        Public ReadOnly Property Width As Double
            Get
                Return data.Width
            End Get
        End Property
        Public ReadOnly Property Height As Double
            Get
                Return data.Height
            End Get
        End Property
        Public ReadOnly Property Weight As Double
            Get
                Return data.Weight
            End Get
        End Property
        ''' <summary>How many objects of the drawing carry this position number.</summary>
        Public ReadOnly Property TotalCount As Long
            Get
                If data.Posnum = "" Then Return 1
                Return Host.Drawing.Objects.LongCount(Function(o) o.Posnum = data.Posnum)
            End Get
        End Property
        Public Property ColorIndex As Integer
            Get
                Return data.ColorIndex
            End Get
            Set(value As Integer)
                data.ColorIndex = value
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return data.Visible
            End Get
            Set(value As Boolean)
                data.Visible = value
            End Set
        End Property
        Public ReadOnly Property Mirrored As Boolean
            Get
                Return data.Mirrored
            End Get
        End Property
        Public ReadOnly Property StyleName As String
            Get
                Return data.StyleName
            End Get
        End Property
        Public Property ObjectDisplayMode As PsObjectDisplayMode
            Get
                Return CType(data.ObjectDisplayMode, PsObjectDisplayMode)
            End Get
            Set(value As PsObjectDisplayMode)
                data.ObjectDisplayMode = value
            End Set
        End Property
        Public Property HoleDisplayMode As PsHoleDisplayMode
            Get
                Return CType(data.HoleDisplayMode, PsHoleDisplayMode)
            End Get
            Set(value As PsHoleDisplayMode)
                data.HoleDisplayMode = value
            End Set
        End Property
        Public Property PitchLineMode As Boolean
            Get
                Return data.PitchLineMode
            End Get
            Set(value As Boolean)
                data.PitchLineMode = value
            End Set
        End Property
        Public Property CenterLineMode As Boolean
            Get
                Return data.CenterLineMode
            End Get
            Set(value As Boolean)
                data.CenterLineMode = value
            End Set
        End Property
        Public Property COGLineMode As Boolean
            Get
                Return data.COGLineMode
            End Get
            Set(value As Boolean)
                data.COGLineMode = value
            End Set
        End Property
        Public Property ECSAxisMode As Boolean
            Get
                Return data.ECSAxisMode
            End Get
            Set(value As Boolean)
                data.ECSAxisMode = value
            End Set
        End Property
        Public Property DrawName As Boolean
            Get
                Return data.DrawName
            End Get
            Set(value As Boolean)
                data.DrawName = value
            End Set
        End Property
        Public Property DisplayAs2dSectionMode As Boolean
            Get
                Return data.DisplayAs2dSectionMode
            End Get
            Set(value As Boolean)
                data.DisplayAs2dSectionMode = value
            End Set
        End Property
        Public Property Transparency As Boolean
            Get
                Return data.Transparency
            End Get
            Set(value As Boolean)
                data.Transparency = value
            End Set
        End Property
    End Class

    ''' <summary>The properties of the group an object belongs to. Sizes and weight are the
    ''' group's: the main part's sizes, the weight of all parts.</summary>
    Public Class PsGroupProperties
        Private data As New SteelGroup
        Private parts As New List(Of SteelObject)

        Public Sub readFrom(handle As Long)
            Dim g = Host.Drawing.GroupOf(handle)
            data = If(g Is Nothing, New SteelGroup, g.Copy())
            parts = If(g Is Nothing, New List(Of SteelObject), g.AllParts().Select(Function(h) Host.Drawing.FindObject(h)).Where(Function(o) o IsNot Nothing).ToList())
        End Sub

        Public Sub writeTo(handle As Long)
            Dim g = Host.Drawing.GroupOf(handle)
            If g Is Nothing Then Throw New Autodesk.AutoCAD.Runtime.Exception("eNotInGroup " & handle)
            data.CopyPropertiesTo(g)
        End Sub

        Public Property Name As String
            Get
                Return data.Name
            End Get
            Set(value As String)
                data.Name = value
            End Set
        End Property
        Public Property Posnum As String
            Get
                Return data.Posnum
            End Get
            Set(value As String)
                data.Posnum = value
            End Set
        End Property
        Public Property Sendnum As String
            Get
                Return data.Sendnum
            End Get
            Set(value As String)
                data.Sendnum = value
            End Set
        End Property
        Public Property OrigPosnum As String
            Get
                Return data.OrigPosnum
            End Get
            Set(value As String)
                data.OrigPosnum = value
            End Set
        End Property
        Public Property Note1 As String
            Get
                Return data.Note1
            End Get
            Set(value As String)
                data.Note1 = value
            End Set
        End Property
        Public Property Note2 As String
            Get
                Return data.Note2
            End Get
            Set(value As String)
                data.Note2 = value
            End Set
        End Property
        Public Property Article As String
            Get
                Return data.Article
            End Get
            Set(value As String)
                data.Article = value
            End Set
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return If(parts.Count = 0, 0, parts(0).Length)
            End Get
        End Property
        Public ReadOnly Property Width As Double
            Get
                Return If(parts.Count = 0, 0, parts(0).Width)
            End Get
        End Property
        Public ReadOnly Property Height As Double
            Get
                Return If(parts.Count = 0, 0, parts(0).Height)
            End Get
        End Property
        Public ReadOnly Property Weight As Double
            Get
                Return parts.Sum(Function(o) o.Weight)
            End Get
        End Property
        ''' <summary>The number of parts in the group.</summary>
        Public ReadOnly Property Count As Long
            Get
                Return parts.Count
            End Get
        End Property
        ''' <summary>How many groups of the drawing carry this position number.</summary>
        Public ReadOnly Property TotalCount As Long
            Get
                If data.Posnum = "" Then Return If(parts.Count = 0, 0, 1)
                Return Host.Drawing.Groups.LongCount(Function(g) g.Posnum = data.Posnum)
            End Get
        End Property
    End Class
End Namespace

Namespace Bentley.ProStructures.Modeling
    ''' <summary>A group of parts: one main part and its sub parts. GetGroupFrom takes the group
    ''' of an object; setMainPart, AddSubParts and Create build a new one.</summary>
    Public Class PsObjectGroup
        Private mainPart As Long
        Private ReadOnly subParts As New List(Of Long)

        Public Sub GetGroupFrom(handle As Long)
            subParts.Clear()
            mainPart = 0
            Dim g = Host.Drawing.GroupOf(handle)
            If g Is Nothing Then Return
            mainPart = g.MainPart
            subParts.AddRange(g.SubParts)
        End Sub

        Public ReadOnly Property PartCount As Long
            Get
                Return If(mainPart = 0, 0, 1 + subParts.Count)
            End Get
        End Property

        Public ReadOnly Property SubPartCount As Long
            Get
                Return subParts.Count
            End Get
        End Property

        Public Function IsMainPart(handle As Long) As Boolean
            Return mainPart <> 0 AndAlso handle = mainPart
        End Function

        Public Function getMainPart() As Long
            Return mainPart
        End Function

        ''' <summary>All parts of the group of the object, main part first; empty outside a group.</summary>
        Public Function getAllParts(handle As Long) As PsSelection
            Dim sel As New PsSelection
            Dim g = Host.Drawing.GroupOf(handle)
            If g IsNot Nothing Then
                For Each h In g.AllParts()
                    sel.AddObject(h)
                Next
            End If
            Return sel
        End Function

        ''' <summary>Dissolves the group of the object; its parts become single parts.</summary>
        Public Sub DeleteGroupFrom(handle As Long)
            Dim g = Host.Drawing.GroupOf(handle)
            If g IsNot Nothing Then Host.Drawing.Groups.Remove(g)
        End Sub

        Public Sub setMainPart(handle As Long)
            mainPart = handle
            subParts.Remove(handle)
        End Sub

        Public Sub AddSubParts(parts As PsSelection)
            For i = 0 To parts.ObjectCount - 1
                Dim h = parts.SelectedObject(i)
                If h <> mainPart AndAlso Not subParts.Contains(h) Then subParts.Add(h)
            Next
        End Sub

        ''' <summary>Creates the group in the drawing. A part can be in one group only.</summary>
        Public Sub Create()
            For Each h In subParts.Concat({mainPart})
                If Host.Drawing.GroupOf(h) IsNot Nothing Then Throw New Autodesk.AutoCAD.Runtime.Exception("eAlreadyInGroup " & h)
            Next
            Dim g As New SteelGroup With {.MainPart = mainPart}
            g.SubParts.AddRange(subParts)
            Host.Drawing.Groups.Add(g)
        End Sub
    End Class
End Namespace

Namespace Bentley.ProStructures.Assignment
    ''' <summary>The drawing's display classes. The objects' DisplayClass is 1-based, ClassName
    ''' takes the 0-based index. Also hides and shows parts.</summary>
    Public Class PsDisplayClassManager
        Public ReadOnly Property Count As Long
            Get
                Return Host.Drawing.DisplayClasses.Count
            End Get
        End Property

        Public ReadOnly Property ClassName(index As Long) As String
            Get
                Return Host.Drawing.DisplayClasses(CInt(index)).Name
            End Get
        End Property

        ''' <summary>Shows the class with the 0-based index.</summary>
        Public Sub ShowList(index As Long)
            Host.Drawing.DisplayClasses(CInt(index)).Visible = True
        End Sub

        ''' <summary>Hides the given parts.</summary>
        Public Sub HideParts(parts As PsSelection, regen As Boolean)
            For i = 0 To parts.ObjectCount - 1
                Dim o = Host.Drawing.FindObject(parts.SelectedObject(i))
                If o IsNot Nothing Then o.Visible = False
            Next
        End Sub

        ''' <summary>Hides every part that is not in the selection; the given ones are shown.</summary>
        Public Sub HideExcludeParts(parts As PsSelection, regen As Boolean)
            Dim keep As New HashSet(Of Long)
            For i = 0 To parts.ObjectCount - 1
                keep.Add(parts.SelectedObject(i))
            Next
            For Each o In Host.Drawing.Objects
                o.Visible = keep.Contains(o.Handle)
            Next
        End Sub

        Public Sub ShowInvisibleParts()
            For Each o In Host.Drawing.Objects
                o.Visible = True
            Next
        End Sub

        Public Sub Close()
        End Sub

        Public Sub RefreshScreen()
        End Sub
    End Class

    ''' <summary>The drawing's area classes, as the display classes.</summary>
    Public Class PsAreaClassManager
        Public ReadOnly Property Count As Long
            Get
                Return Host.Drawing.AreaClasses.Count
            End Get
        End Property

        Public ReadOnly Property ClassName(index As Long) As String
            Get
                Return Host.Drawing.AreaClasses(CInt(index)).Name
            End Get
        End Property

        Public Sub ShowList(index As Long)
            Host.Drawing.AreaClasses(CInt(index)).Visible = True
        End Sub

        Public Sub Close()
        End Sub
    End Class

    ''' <summary>The drawing's part families; an object's FamilyClass is the 0-based index.</summary>
    Public Class PsPartFamilyManager
        Public ReadOnly Property ClassName(index As Long) As String
            Get
                Return Host.Drawing.PartFamilies(CInt(index)).Name
            End Get
        End Property

        ''' <summary>The id under which a transaction opens the family: its index.</summary>
        Public ReadOnly Property PartFamilyId(index As Long) As Long
            Get
                If index < 0 OrElse index >= Host.Drawing.PartFamilies.Count Then Return -1
                Return index
            End Get
        End Property
    End Class

    Public Class PsPartFamilyData
        Friend Data As PartFamilyData
        Public ReadOnly Property Color As Integer
            Get
                Return Data.ColorIndex
            End Get
        End Property
    End Class
End Namespace

Namespace Bentley.ProStructures.Configuration
    Public Class PsMaterialTable
        Public ReadOnly Property MaterialName(id As Long) As String
            Get
                Dim m = Host.Drawing.Materials.Find(Function(x) x.Id = id)
                Return If(m Is Nothing, "", m.Name)
            End Get
        End Property
    End Class
End Namespace

Namespace Bentley.ProStructures.Steel.Bolt
    Public Class PsBolt
        Friend Data As SteelObject
        Public ReadOnly Property BoltStyleId As Long
            Get
                Return Data.BoltStyleId
            End Get
        End Property
    End Class

    Public Class PsBoltStyle
        Friend Data As BoltStyleData
        Public Function getColor() As Integer
            Return Data.ColorIndex
        End Function
    End Class
End Namespace
