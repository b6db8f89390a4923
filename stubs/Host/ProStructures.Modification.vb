' Stand-in for the steel extension's .NET API (modifications of parts, transactions, shapes,
' primitives, the SAT writer): only the members the plug-in calls, each working on the objects
' of the open drawing (StandIn.Host.Drawing).
Imports StandIn
Imports Bentley.ProStructures.Drawing
Imports Bentley.ProStructures.Modification.ObjectData

Namespace Bentley.ProStructures.Modification
    ''' <summary>The drill data of a hole field. The kind of hole follows from the values:
    ''' countersunk (CounterSunkSecond above 0), stepped (below 0), blind (MaximalLength),
    ''' slotted (AxisDistance), threaded (ThreadedHole), else plain.</summary>
    Public Class PsDrillBasic
        Public Property Diameter As Double
        Public Property CounterSunkLength As Double
        Public Property CounterSunkSecond As Double
        Public Property MaximalLength As Double
        Public Property AxisDistance As Double
        Public Property ThreadedHole As Boolean
        Public Property RotateSlottetHoles As Boolean

        Public Sub setMaximalLength(value As Double)
            MaximalLength = value
        End Sub
    End Class
End Namespace

Namespace Bentley.ProStructures.Modification.ObjectData
    Public Class PsHoleField
        Public Property DrillBasic As New PsDrillBasic
    End Class

    ''' <summary>A facet: chamfer (two distances) or convex/concave fillet (radius Distance1).</summary>
    Public Class PsVertexChamfer
        Public ReadOnly Property Type As FacetType
        Public ReadOnly Property Distance1 As Double
        Public ReadOnly Property Distance2 As Double

        Public Sub SetType(value As FacetType)
            _Type = value
        End Sub
        Public Sub SetDistance1(value As Double)
            _Distance1 = value
        End Sub
        Public Sub SetDistance2(value As Double)
            _Distance2 = value
        End Sub
    End Class
End Namespace

Namespace Bentley.ProStructures.Modification.Edit
    ''' <summary>Edits the modifications of the part set with SetObjectId: hole fields, facets,
    ''' cut planes, polycuts, outlets, the plate break edge and boolean sub bodies.</summary>
    Public Class PsEditModification
        Private part As SteelObject

        Public Sub SetObjectId(handle As Long)
            part = Find(handle)
        End Sub

        Public ReadOnly Property HoleFieldCount As Long
            Get
                Return part.HoleFields.Count
            End Get
        End Property

        Public Function GetHoleFieldHandleFromNumber(number As Long) As Long
            Return part.HoleFields(CInt(number)).Handle
        End Function

        Private Function FieldOf(handle As Long) As HoleFieldData
            Dim f = part.HoleFields.Find(Function(x) x.Handle = handle)
            If f Is Nothing Then Throw New Autodesk.AutoCAD.Runtime.Exception("eInvalidObjectId " & handle)
            Return f
        End Function

        ''' <summary>The hole field with the handle: read gives a copy of its drill data, write
        ''' stores the given drill data into the field.</summary>
        Public Property HoleField(handle As Long) As PsHoleField
            Get
                Dim f = FieldOf(handle)
                Return New PsHoleField With {.DrillBasic = New PsDrillBasic With {
                    .Diameter = f.Diameter, .CounterSunkLength = f.CounterSunkLength, .CounterSunkSecond = f.CounterSunkSecond,
                    .MaximalLength = f.MaximalLength, .AxisDistance = f.AxisDistance, .ThreadedHole = f.ThreadedHole,
                    .RotateSlottetHoles = f.RotateSlottetHoles}}
            End Get
            Set(value As PsHoleField)
                Dim f = FieldOf(handle)
                Dim d = value.DrillBasic
                f.Diameter = d.Diameter
                f.CounterSunkLength = d.CounterSunkLength
                f.CounterSunkSecond = d.CounterSunkSecond
                f.MaximalLength = d.MaximalLength
                f.AxisDistance = d.AxisDistance
                f.ThreadedHole = d.ThreadedHole
                f.RotateSlottetHoles = d.RotateSlottetHoles
            End Set
        End Property

        Public Sub DeleteHoleField(handle As Long)
            part.HoleFields.Remove(FieldOf(handle))
        End Sub

        ''' <summary>Splits a hole field into one field per hole, each with the same drill data;
        ''' the new fields come after the part's other fields.</summary>
        Public Sub ExplodeHoleField(handle As Long)
            Dim f = FieldOf(handle)
            For i = 2 To f.Holes
                Dim one = f.Copy()
                one.Holes = 1
                one.Handle = Host.Drawing.NextHandle()
                part.HoleFields.Add(one)
            Next
            f.Holes = 1
        End Sub

        Public Sub DeleteAllHoleFields()
            part.HoleFields.Clear()
        End Sub

        Public ReadOnly Property FacetCount As Long
            Get
                Return part.Facets.Count
            End Get
        End Property

        Public Function GetFacetHandleFromNumber(number As Long) As Long
            Return part.Facets(CInt(number)).Handle
        End Function

        Private Function FacetOf(handle As Long) As FacetData
            Dim f = part.Facets.Find(Function(x) x.Handle = handle)
            If f Is Nothing Then Throw New Autodesk.AutoCAD.Runtime.Exception("eInvalidObjectId " & handle)
            Return f
        End Function

        Public Property Facet(handle As Long) As PsVertexChamfer
            Get
                Dim f = FacetOf(handle)
                Dim c As New PsVertexChamfer
                c.SetType(CType(f.Type, FacetType))
                c.SetDistance1(f.Distance1)
                c.SetDistance2(f.Distance2)
                Return c
            End Get
            Set(value As PsVertexChamfer)
                Dim f = FacetOf(handle)
                f.Type = value.Type
                f.Distance1 = value.Distance1
                f.Distance2 = value.Distance2
            End Set
        End Property

        Public Sub DeleteFacet(handle As Long)
            part.Facets.Remove(FacetOf(handle))
        End Sub

        Public Sub DeleteAllFacets()
            part.Facets.Clear()
        End Sub

        Public ReadOnly Property CutPlaneCount As Long
            Get
                Return part.CutPlanes
            End Get
        End Property

        Public Sub DeleteAllCutPlanes()
            part.CutPlanes = 0
        End Sub

        Public ReadOnly Property PolyCutCount As Long
            Get
                Return part.Polycuts
            End Get
        End Property

        Public Sub DeleteAllPolycuts()
            part.Polycuts = 0
        End Sub

        Public ReadOnly Property OutletCount As Long
            Get
                Return part.Outlets
            End Get
        End Property

        Public Sub DeleteAllOutlets()
            part.Outlets = 0
        End Sub

        Public ReadOnly Property SubBodyCount As Long
            Get
                Return part.SubBodies
            End Get
        End Property

        Public Sub DeleteAllSubbodies()
            part.SubBodies = 0
        End Sub

        Public ReadOnly Property PlateBreakEdge As PsPlateBreakEdge
            Get
                Return New PsPlateBreakEdge With {.Topside = part.BreakEdgeTop, .Downside = part.BreakEdgeBottom}
            End Get
        End Property

        Public Sub DeletePlateBreakEdge()
            part.BreakEdgeTop = False
            part.BreakEdgeBottom = False
        End Sub
    End Class

    Public Class PsPlateBreakEdge
        Public Property Topside As Boolean
        Public Property Downside As Boolean
    End Class

    ''' <summary>Display switches of a shape or plate: which modeller shows its body.</summary>
    Public Class PsEditShapeModification
        Protected part As SteelObject

        Public Sub SetObjectId(handle As Long)
            part = Find(handle)
        End Sub

        Public WriteOnly Property DisplayModeller As Boolean
            Set(value As Boolean)
                part.DisplayModeller = value
            End Set
        End Property

        Public WriteOnly Property DisplayAcis As Boolean
            Set(value As Boolean)
                part.DisplayAcis = value
            End Set
        End Property
    End Class

    Public Class PsEditPlateModification
        Inherits PsEditShapeModification
    End Class
End Namespace

Namespace Bentley.ProStructures.Steel.Shape
    ''' <summary>The body of a shape or plate, opened through a transaction.</summary>
    Public Class PsShape
        Friend Data As SteelObject

        Public Property Modeller As Modeller
            Get
                Return CType(Data.Modeller, Modeller)
            End Get
            Set(value As Modeller)
                Data.Modeller = value
            End Set
        End Property

        ''' <summary>Builds the body again; counted on the object.</summary>
        Public Sub BuildBody(mode As ModelBuild)
            Data.BodyRebuilds += 1
        End Sub

        Public Shared Operator =(a As PsShape, b As PsShape) As Boolean
            Return ReferenceEquals(a, b)
        End Operator
        Public Shared Operator <>(a As PsShape, b As PsShape) As Boolean
            Return Not ReferenceEquals(a, b)
        End Operator
    End Class
End Namespace

Namespace Bentley.ProStructures.Steel.Primitive
    Public Class PsPrimitive
        Friend Data As SteelObject

        Public Sub BuildBody(mode As ModelBuild)
            Data.BodyRebuilds += 1
        End Sub
    End Class
End Namespace

Namespace Bentley.ProStructures.Entity
    ''' <summary>Opens an object of the drawing as the type asked for: a bolt or shape by its
    ''' handle, a bolt style by its id, a part family by its index. An object of another kind,
    ''' or a part family that isn't there, leaves the result empty; any other id that names
    ''' nothing throws.</summary>
    Public Class PsTransaction
        Public Sub GetObject(Of T)(id As Long, mode As PsOpenMode, ByRef result As T)
            Dim r As Object = Nothing
            Dim known = True
            If GetType(T) Is GetType(Steel.Bolt.PsBoltStyle) Then
                Dim s = Host.Drawing.BoltStyles.Find(Function(b) b.Id = id)
                known = s IsNot Nothing
                If known Then r = New Steel.Bolt.PsBoltStyle With {.Data = s}
            ElseIf GetType(T) Is GetType(Assignment.PsPartFamilyData) Then
                If id >= 0 AndAlso id < Host.Drawing.PartFamilies.Count Then r = New Assignment.PsPartFamilyData With {.Data = Host.Drawing.PartFamilies(CInt(id))}
            Else
                Dim o = Host.Drawing.FindObject(id)
                known = o IsNot Nothing
                If known Then
                    If GetType(T) Is GetType(Steel.Bolt.PsBolt) AndAlso o.ObjectType = 3 Then r = New Steel.Bolt.PsBolt With {.Data = o}
                    If GetType(T) Is GetType(Steel.Shape.PsShape) AndAlso o.ObjectType <> 3 Then r = New Steel.Shape.PsShape With {.Data = o}
                    If GetType(T) Is GetType(Steel.Primitive.PsPrimitive) Then r = New Steel.Primitive.PsPrimitive With {.Data = o}
                End If
            End If
            If Not known Then Throw New Autodesk.AutoCAD.Runtime.Exception("eWrongObjectType " & id)
            result = CType(r, T)
        End Sub

        Public Sub Close()
        End Sub
    End Class
End Namespace

Namespace Bentley.ProStructures.Miscellaneous
    Public Class PsMiscTools
        ''' <summary>Writing a SAT body is the modeller's work: this stand-in writes a plain file
        ''' at the path listing the objects it was given (handle, type, name).</summary>
        Public Sub CreateOneSatFile(objects As PsSelection, path As String)
            Using w As New IO.StreamWriter(path)
                w.WriteLine("SAT stand-in: " & objects.ObjectCount & " objects")
                For i = 0 To objects.ObjectCount - 1
                    Dim o = Find(objects.SelectedObject(i))
                    w.WriteLine(o.Handle & vbTab & o.ObjectType & vbTab & o.Name)
                Next
            End Using
        End Sub
    End Class
End Namespace
