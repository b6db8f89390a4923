' Stand-in for the CAD system's .NET API: only the members the plug-in calls, each working on
' the open drawing of StandIn.Host.
Imports StandIn

Namespace Autodesk.AutoCAD.Runtime
    ''' <summary>What the CAD calls on a loaded plug-in.</summary>
    Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

    ''' <summary>Marks a routine as a command typed at the command line.</summary>
    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Public Class CommandMethodAttribute
        Inherits Attribute
        Public ReadOnly Property GlobalName As String
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
    End Class

    Public Class Exception
        Inherits System.Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class RXClass
        Public ReadOnly Property DxfName As String
        Public Sub New(dxfName As String)
            Me.DxfName = dxfName
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.ApplicationServices
    Public Class Application
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection
        Public Shared ReadOnly Property Preferences As New Interop.AcadPreferences
        Public Shared ReadOnly Property AcadApplication As New Interop.AcadApplication

        ''' <summary>The value of a system variable of the drawing, in its own type.</summary>
        Public Shared Function GetSystemVariable(name As String) As Object
            Dim v = FindVariable(name)
            Select Case v.Type
                Case "Int16" : Return CShort(v.Value)
                Case "Int32" : Return CInt(v.Value)
                Case "Double" : Return CDbl(v.Value)
                Case Else : Return v.Value
            End Select
        End Function

        Public Shared Sub SetSystemVariable(name As String, value As Object)
            Dim v = FindVariable(name)
            If v.Type <> "String" AndAlso (CDbl(value) < v.Min OrElse CDbl(value) > v.Max) Then Throw New Runtime.Exception("eInvalidInput: " & name & " = " & CStr(value))
            Select Case v.Type
                Case "Int16" : v.Value = CShort(value).ToString()
                Case "Int32" : v.Value = CInt(value).ToString()
                Case "Double" : v.Value = CDbl(value).ToString(Globalization.CultureInfo.InvariantCulture)
                Case Else : v.Value = CStr(value)
            End Select
        End Sub

        Private Shared Function FindVariable(name As String) As SystemVariableData
            Dim v = Host.Drawing.SystemVariables.Find(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            If v Is Nothing Then Throw New Runtime.Exception("eInvalidInput: unknown system variable " & name)
            Return v
        End Function
    End Class

    Public Class DocumentCollection
        Public ReadOnly Property MdiActiveDocument As New Document
    End Class

    Public Class Document
        Public ReadOnly Property Editor As New EditorInput.Editor
        Public ReadOnly Property Database As New DatabaseServices.Database
        Public ReadOnly Property Name As String
            Get
                Return Host.Drawing.Name
            End Get
        End Property
    End Class
End Namespace

Namespace Autodesk.AutoCAD.ApplicationServices.Core
    Public Class Application
        Inherits ApplicationServices.Application
    End Class
End Namespace

Namespace Autodesk.AutoCAD.Interop
    Public Class AcadPreferences
        Public ReadOnly Property Display As New AcadPreferencesDisplay
    End Class

    Public Class AcadPreferencesDisplay
        ''' <summary>The model background colour, kept in the drawing.</summary>
        Public Property GraphicsWinModelBackgrndColor As Long
            Get
                ' This stub stores the colour in the drawing, but in AutoCAD this preference
                ' belongs to the application and applies to every open drawing.
                Return Host.Drawing.ModelBackgroundColor
            End Get
            Set(value As Long)
                Host.Drawing.ModelBackgroundColor = value
            End Set
        End Property
    End Class

    Public Class AcadApplication
        Public ReadOnly Property ActiveDocument As New AcadDocument
    End Class

    Public Class AcadDocument
        ''' <summary>Runs a command string as if typed: the stand-in echoes it.</summary>
        Public Sub SendCommand(command As String)
            Host.WriteMessage(command & vbCrLf)
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.EditorInput
    Public Class Editor
        Public Sub WriteMessage(message As String)
            Host.WriteMessage(message)
        End Sub

        ''' <summary>
        ''' This stub's body is empty and redraws nothing, whereas AutoCAD's Editor.Regen
        ''' regenerates the drawing's display.
        ''' </summary>
        Public Sub Regen()
        End Sub

        ''' <summary>Paper space itself while TileMode is off: no floating viewport is active.</summary>
        Public ReadOnly Property CurrentViewportObjectId As DatabaseServices.ObjectId
            Get
                If Host.Drawing.ActiveViewport = "" Then Return New DatabaseServices.Database().PaperSpaceVportId
                Return New DatabaseServices.ObjectId("Viewport", Host.Drawing.ActiveViewport)
            End Get
        End Property
    End Class
End Namespace

Namespace Autodesk.AutoCAD.DatabaseServices
    Public Enum OpenMode
        ForRead = 0
        ForWrite = 1
    End Enum

    Public Structure ObjectId
        Public ReadOnly Kind As String
        Public ReadOnly Key As String
        Public Sub New(kind As String, key As String)
            Me.Kind = kind
            Me.Key = key
        End Sub
        Public ReadOnly Property ObjectClass As Runtime.RXClass
            Get
                Return New Runtime.RXClass(If(Kind = "Object", "ks_object", Kind.ToUpperInvariant()))
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return "(" & Key & ")"
        End Function
        Public Shared Operator =(a As ObjectId, b As ObjectId) As Boolean
            Return a.Kind = b.Kind AndAlso a.Key = b.Key
        End Operator
        Public Shared Operator <>(a As ObjectId, b As ObjectId) As Boolean
            Return Not a = b
        End Operator
    End Structure

    Public Class Database
        Public ReadOnly Property TileMode As Boolean
            Get
                Return Host.Drawing.TileMode
            End Get
        End Property
        Public ReadOnly Property PaperSpaceVportId As ObjectId
            Get
                Return New ObjectId("Viewport", "PaperSpace")
            End Get
        End Property
        Public ReadOnly Property LayerTableId As New ObjectId("LayerTable", "Layers")
        Public ReadOnly Property BlockTableId As New ObjectId("BlockTable", "Blocks")
        Public ReadOnly Property TransactionManager As New TransactionManager
    End Class

    Public Class TransactionManager
        Public Function StartTransaction() As Transaction
            Return New Transaction
        End Function
    End Class

    ''' <summary>Opens the drawing's tables and records; changes go straight to the drawing.</summary>
    Public Class Transaction
        Implements IDisposable
        ''' <summary>
        ''' This stub ignores mode, so records opened ForRead can still be changed, whereas AutoCAD
        ''' throws eNotOpenForWrite when an object opened for read is modified.
        ''' </summary>
        Public Function GetObject(id As ObjectId, mode As OpenMode) As Object
            Select Case id.Kind
                Case "LayerTable" : Return New LayerTable
                Case "Layer" : Return New LayerTableRecord(Host.Drawing.Layers.Find(Function(l) l.Name = id.Key))
                Case "BlockTable" : Return New BlockTable
                Case "Block" : Return New BlockTableRecord(id.Key)
            End Select
            Throw New Runtime.Exception("eInvalidObjectId " & id.ToString())
        End Function
        ''' <summary>
        ''' This stub's Commit does nothing, and Dispose does not roll anything back, because edits
        ''' reach the drawing right away; in AutoCAD, disposing a transaction without calling Commit
        ''' discards its changes.
        ''' </summary>
        Public Sub Commit()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class LayerTable
        Implements IEnumerable(Of ObjectId)
        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return Host.Drawing.Layers.Select(Function(l) New ObjectId("Layer", l.Name)).ToList().GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class LayerTableRecord
        Private ReadOnly data As LayerData
        Public Sub New(data As LayerData)
            Me.data = data
        End Sub
        Public Property IsOff As Boolean
            Get
                Return data.IsOff
            End Get
            Set(value As Boolean)
                data.IsOff = value
            End Set
        End Property
        Public Property IsHidden As Boolean
            Get
                Return data.IsHidden
            End Get
            Set(value As Boolean)
                data.IsHidden = value
            End Set
        End Property
        Public Property IsFrozen As Boolean
            Get
                Return data.IsFrozen
            End Get
            Set(value As Boolean)
                data.IsFrozen = value
            End Set
        End Property
        Public Property IsLocked As Boolean
            Get
                Return data.IsLocked
            End Get
            Set(value As Boolean)
                data.IsLocked = value
            End Set
        End Property
    End Class

    Public Class BlockTable
        Default Public ReadOnly Property Item(name As String) As ObjectId
            Get
                Return New ObjectId("Block", name)
            End Get
        End Property
    End Class

    ''' <summary>Model space holds every steel object; paper space the objects listed in the
    ''' drawing's PaperSpace list (views of steel parts) and its viewports.</summary>
    Public Class BlockTableRecord
        Implements IEnumerable(Of ObjectId)
        Public Const ModelSpace As String = "*Model_Space"
        Public Const PaperSpace As String = "*Paper_Space"
        Private ReadOnly name As String
        Public Sub New(name As String)
            Me.name = name
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Dim ids As New List(Of ObjectId)
            If name = PaperSpace Then
                For Each h In Host.Drawing.PaperSpace
                    ids.Add(New ObjectId(If(Host.Drawing.FindObject(h) Is Nothing, "Viewport", "Object"), h.ToString()))
                Next
            Else
                For Each o In Host.Drawing.Objects
                    ids.Add(New ObjectId("Object", o.Handle.ToString()))
                Next
            End If
            Return ids.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
