' Stand-in for the CAD system and its steel extension: the open drawing.
' The drawing is a plain XML file (XmlSerializer) holding the steel objects, groups, classes,
' families, materials, bolt styles, layers, system variables and the global settings that the
' plug-in reads and writes through the stand-in API.
Imports System.Xml.Serialization

Namespace StandIn

    <XmlRoot("Drawing")>
    Public Class Drawing
        Public Name As String = "Drawing1"
        Public Settings As New GlobalSettingsData
        Public ModelBackgroundColor As Long = 0
        Public TileMode As Boolean = True
        Public ActiveViewport As String = ""
        Public PaperSpace As New List(Of Long)
        Public Objects As New List(Of SteelObject)
        Public Groups As New List(Of SteelGroup)
        Public DisplayClasses As New List(Of ClassData)
        Public AreaClasses As New List(Of ClassData)
        Public PartFamilies As New List(Of PartFamilyData)
        Public Materials As New List(Of MaterialData)
        Public BoltStyles As New List(Of BoltStyleData)
        Public Layers As New List(Of LayerData)
        Public SystemVariables As New List(Of SystemVariableData)
        Public DetailStyles As New List(Of String)
        Public ShapeSizes As New List(Of ShapeSizeData)

        Public Function FindObject(handle As Long) As SteelObject
            Return Objects.Find(Function(o) o.Handle = handle)
        End Function

        Public Function GroupOf(handle As Long) As SteelGroup
            Return Groups.Find(Function(g) g.MainPart = handle OrElse g.SubParts.Contains(handle))
        End Function

        ''' <summary>
        ''' A new handle is one above the largest object handle, bolt style id, hole field handle or
        ''' facet handle now in the drawing. So once the holder of the top handle is deleted, its
        ''' handle is given out again. AutoCAD does otherwise: it never reuses a handle within a
        ''' drawing.
        ''' </summary>
        Public Function NextHandle() As Long
            Dim h As Long = 0
            For Each o In Objects
                If o.Handle > h Then h = o.Handle
            Next
            For Each b In BoltStyles
                If b.Id > h Then h = b.Id
            Next
            For Each o In Objects
                For Each f In o.HoleFields
                    If f.Handle > h Then h = f.Handle
                Next
                For Each f In o.Facets
                    If f.Handle > h Then h = f.Handle
                Next
            Next
            Return h + 1
        End Function

        Public Shared Function Load(path As String) As Drawing
            Using r As New IO.StreamReader(path)
                Return CType(New XmlSerializer(GetType(Drawing)).Deserialize(r), Drawing)
            End Using
        End Function

        Public Sub Save(path As String)
            Using w As New IO.StreamWriter(path)
                Dim ns As New XmlSerializerNamespaces
                ns.Add("", "")
                Dim ser As New XmlSerializer(GetType(Drawing))
                ser.Serialize(w, Me, ns)
            End Using
        End Sub
    End Class

    Public Class GlobalSettingsData
        Public ResourcePath As String = ""
        Public TempPath As String = ""
        Public HelpFile As String = ""
        Public ConfigPath As String = ""
        Public EnableReturnForAll As Boolean = True
        ''' <summary>The further switches (CheckDWG, ExpertMode, ClearPosnum, ...) by name.</summary>
        Public Switches As New List(Of SystemVariableData)

        <XmlIgnore> Public Property Flags(name As String) As Integer
            Get
                Dim v = Switches.Find(Function(s) s.Name = name)
                Return If(v Is Nothing, 0, CInt(v.Value))
            End Get
            Set(value As Integer)
                Dim v = Switches.Find(Function(s) s.Name = name)
                If v Is Nothing Then v = New SystemVariableData With {.Name = name} : Switches.Add(v)
                v.Value = value.ToString()
            End Set
        End Property
    End Class

    Public Class SteelObject
        <XmlAttribute> Public Handle As Long
        <XmlAttribute> Public ObjectType As Integer
        Public Name As String = ""
        Public Posnum As String = ""
        Public Sendnum As String = ""
        Public Originalnum As String = ""
        Public Note1 As String = ""
        Public Note2 As String = ""
        Public Article As String = ""
        Public Material As Long
        Public DisplayClass As Long
        Public AreaClass As Long
        Public FamilyClass As Long = -1
        Public DetailStyleId As Long = -1
        Public Length As Double
        Public Width As Double
        Public Height As Double
        Public Weight As Double
        Public ColorIndex As Integer = 256
        Public Layer As String = "0"
        Public Visible As Boolean = True
        Public Mirrored As Boolean
        Public StyleName As String = ""
        Public BoltStyleId As Long
        Public ObjectDisplayMode As Integer
        Public HoleDisplayMode As Integer
        Public PitchLineMode As Boolean
        Public CenterLineMode As Boolean
        Public COGLineMode As Boolean
        Public ECSAxisMode As Boolean
        Public DrawName As Boolean
        Public DisplayAs2dSectionMode As Boolean
        Public Transparency As Boolean
        Public Modeller As Integer
        Public DisplayModeller As Boolean
        Public DisplayAcis As Boolean
        Public BodyRebuilds As Integer
        Public HoleFields As New List(Of HoleFieldData)
        Public CutPlanes As Integer
        Public Polycuts As Integer
        Public Outlets As Integer
        Public SubBodies As Integer
        Public Facets As New List(Of FacetData)
        Public BreakEdgeTop As Boolean
        Public BreakEdgeBottom As Boolean

        Public Function Copy() As SteelObject
            Return CType(MemberwiseClone(), SteelObject)
        End Function

        ' The properties a property set writes back: every plain field but the handle.
        Public Sub CopyPropertiesTo(target As SteelObject)
            For Each f In GetType(SteelObject).GetFields()
                If f.Name <> "Handle" AndAlso (f.FieldType.IsValueType OrElse f.FieldType Is GetType(String)) Then f.SetValue(target, f.GetValue(Me))
            Next
        End Sub
    End Class

    Public Class SteelGroup
        Public MainPart As Long
        Public SubParts As New List(Of Long)
        Public Name As String = ""
        Public Posnum As String = ""
        Public Sendnum As String = ""
        Public OrigPosnum As String = ""
        Public Note1 As String = ""
        Public Note2 As String = ""
        Public Article As String = ""

        Public Function AllParts() As List(Of Long)
            Dim all As New List(Of Long) From {MainPart}
            all.AddRange(SubParts)
            Return all
        End Function

        Public Function Copy() As SteelGroup
            Return CType(MemberwiseClone(), SteelGroup)
        End Function

        Public Sub CopyPropertiesTo(target As SteelGroup)
            For Each f In GetType(SteelGroup).GetFields()
                If f.FieldType Is GetType(String) Then f.SetValue(target, f.GetValue(Me))
            Next
        End Sub
    End Class

    Public Class ClassData
        <XmlAttribute> Public Name As String = ""
        <XmlAttribute> Public Visible As Boolean = True
    End Class

    Public Class PartFamilyData
        <XmlAttribute> Public Name As String = ""
        <XmlAttribute> Public ColorIndex As Integer = 256
    End Class

    Public Class MaterialData
        <XmlAttribute> Public Id As Long
        <XmlAttribute> Public Name As String = ""
    End Class

    Public Class BoltStyleData
        <XmlAttribute> Public Id As Long
        <XmlAttribute> Public Name As String = ""
        <XmlAttribute> Public ColorIndex As Integer = 256
    End Class

    Public Class LayerData
        <XmlAttribute> Public Name As String = ""
        <XmlAttribute> Public IsOff As Boolean
        <XmlAttribute> Public IsHidden As Boolean
        <XmlAttribute> Public IsFrozen As Boolean
        <XmlAttribute> Public IsLocked As Boolean
        <XmlAttribute> Public ColorIndex As Integer = 7
    End Class

    Public Class SystemVariableData
        <XmlAttribute> Public Name As String = ""
        <XmlAttribute> Public Type As String = "Int16"
        <XmlAttribute> Public Value As String = ""
        ''' <summary>The values the CAD accepts for a number.</summary>
        <XmlAttribute, ComponentModel.DefaultValue(-32768.0)> Public Min As Double = -32768
        <XmlAttribute, ComponentModel.DefaultValue(32767.0)> Public Max As Double = 32767
    End Class

    ''' <summary>One hole field of a part: its holes share the drill data.</summary>
    Public Class HoleFieldData
        <XmlAttribute> Public Handle As Long
        <XmlAttribute> Public Holes As Integer = 1
        Public Diameter As Double
        Public CounterSunkLength As Double
        Public CounterSunkSecond As Double
        Public MaximalLength As Double
        Public AxisDistance As Double
        Public ThreadedHole As Boolean
        Public RotateSlottetHoles As Boolean

        Public Function Copy() As HoleFieldData
            Return CType(MemberwiseClone(), HoleFieldData)
        End Function
    End Class

    ''' <summary>One facet (chamfer or fillet at a vertex) of a part.</summary>
    Public Class FacetData
        <XmlAttribute> Public Handle As Long
        <XmlAttribute> Public Type As Integer
        Public Distance1 As Double
        Public Distance2 As Double
    End Class

End Namespace
