' Stand-in for the steel extension's plug-in helper library: fills combo boxes with the open
' drawing's materials, display classes and shape sizes.
Imports System.Xml.Serialization
Imports StandIn

Namespace PlugInBase.PlugInCommon
    Public Enum SectionType
        ANGLE = 0
    End Enum
End Namespace

Namespace PlugInBase.ProSteelDatabase
    Public Class ListsFunctions
        Private Shared Sub Fill(box As ComboBox, items As IEnumerable(Of String), selected As Integer)
            box.Items.Clear()
            For Each i In items
                box.Items.Add(i)
            Next
            If selected < box.Items.Count Then box.SelectedIndex = selected
        End Sub

        Public Shared Sub DisplayMaterialList(box As ComboBox, selected As Integer)
            Fill(box, Host.Drawing.Materials.Select(Function(m) m.Name), selected)
        End Sub

        Public Shared Sub DisplayDisplayClassList(box As ComboBox, selected As Integer)
            Fill(box, Host.Drawing.DisplayClasses.Select(Function(c) c.Name), selected)
        End Sub

        ''' <summary>The sizes of one section type; a size class of -1 or less takes every class.</summary>
        Public Shared Sub DisplayShapeSizeList(box As ComboBox, sizeClass As Integer, selected As Integer, type As PlugInCommon.SectionType)
            Fill(box, Host.Drawing.ShapeSizes.Where(Function(s) s.Type = type.ToString() AndAlso (sizeClass < 0 OrElse s.SizeClass = sizeClass)).Select(Function(s) s.Name), selected)
        End Sub
    End Class
End Namespace

Namespace StandIn
    Public Class ShapeSizeData
        <XmlAttribute> Public Type As String = ""
        <XmlAttribute> Public SizeClass As Integer
        <XmlAttribute> Public Name As String = ""
    End Class
End Namespace
