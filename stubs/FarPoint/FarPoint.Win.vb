' Stand-in for the FarPoint.Win namespace of FarPoint Spread for Windows Forms
' (assembly FarPoint.Win.Spread): the border classes and enums the program's designers use.
' Written from the program's calls only. Borders are accepted and kept; the grid draws plain
' grid lines.
Imports System.Drawing

Namespace FarPoint.Win

    Public Enum BevelBorderType
        Raised
    End Enum

    Public Enum ButtonTextAlign
        TextBottomPictTop
        TextLeftPictRight
    End Enum

    Public Enum ComplexBorderSideStyle
        None
        ThickInset
    End Enum

    Public Enum VisualStyles
        Auto
        Off
    End Enum

    ''' <summary>Common base of the cell borders.</summary>
    Public MustInherit Class Border
    End Class

    Public Class BevelBorder
        Inherits Border
        Private ReadOnly mType As BevelBorderType

        Public Sub New(ByVal type As BevelBorderType)
            mType = type
        End Sub

        Public Sub New(ByVal type As BevelBorderType, ByVal highlight As Color, ByVal shadow As Color, ByVal thickness As Integer)
            mType = type
        End Sub
    End Class

    Public Class LineBorder
        Inherits Border
        Friend ReadOnly Color As Color

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

        Public Sub New(ByVal color As Color, ByVal thickness As Integer, ByVal left As Boolean, ByVal top As Boolean, ByVal right As Boolean, ByVal bottom As Boolean)
            Me.Color = color
        End Sub
    End Class

    Public Class ComplexBorderSide
        Friend ReadOnly Style As ComplexBorderSideStyle

        Public Sub New(ByVal style As ComplexBorderSideStyle)
            Me.Style = style
        End Sub
    End Class

    Public Class ComplexBorder
        Inherits Border
        Friend ReadOnly Sides As ComplexBorderSide()

        Public Sub New(ByVal side As ComplexBorderSide)
            Sides = New ComplexBorderSide() {side, side, side, side}
        End Sub

        Public Sub New(ByVal left As ComplexBorderSide, ByVal top As ComplexBorderSide, ByVal right As ComplexBorderSide, ByVal bottom As ComplexBorderSide)
            Sides = New ComplexBorderSide() {left, top, right, bottom}
        End Sub
    End Class

End Namespace
