' Stand-in for the remaining DevExpress.Utils, Utils.Drawing, Utils.Svg and Skins types the program sets.
Namespace DevExpress.Utils

    ''' <summary>The stand-in's collections that the designer code fills with AddRange.</summary>
    Public Class RangeCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Public Sub AddRange(items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Enum Locations
        [Default] = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
    End Enum

    Public Enum ToolTipStyle
        [Default] = 0
        Windows7 = 1
    End Enum

    Public Enum ToolTipType
        [Default] = 0
        Standard = 1
        SuperTip = 2
        Flyout = 3
    End Enum

    Public Class KeyShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As Keys
    End Class

    ''' <summary>Tooltip settings of a form: kept, not shown.</summary>
    Public Class ToolTipController
        Inherits System.ComponentModel.Component

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property ToolTipStyle As ToolTipStyle
        Public Property ToolTipType As ToolTipType
        Public Property AutoPopDelay As Integer = 5000
        Public Property InitialDelay As Integer = 500
        Public Property Rounded As Boolean
        Public Property ShowBeak As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject()
    End Class

End Namespace

Namespace DevExpress.Utils.Drawing

    Public Enum ImageLayoutMode
        [Default] = 0
        Stretch = 1
        ZoomInside = 2
        ZoomOutside = 3
        Squeeze = 4
    End Enum

End Namespace

Namespace DevExpress.Utils.Svg

    ''' <summary>A vector image kept as its bytes.</summary>
    <Serializable>
    Public Class SvgImage
        Public Sub New()
        End Sub

        Public Sub New(stream As IO.Stream)
            Using ms As New IO.MemoryStream()
                stream.CopyTo(ms)
                Data = ms.ToArray()
            End Using
        End Sub

        Public Property Data As Byte()
    End Class

End Namespace

Namespace DevExpress.Skins

    Public Class SkinPaddingEdges
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Class

End Namespace
