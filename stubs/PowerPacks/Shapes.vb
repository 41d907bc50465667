' Stand-in for Microsoft.VisualBasic.PowerPacks, which cannot be had under Mono: only the members
' that the forms' designers set. ShapeContainer draws its line shapes on its own surface.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1

        Friend MustOverride Sub Draw(g As Graphics)
    End Class

    Public Class LineShape
        Inherits Shape

        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Draw(g As Graphics)
            Using pen As New Pen(BorderColor, BorderWidth)
                g.DrawLine(pen, X1, Y1, X2, Y2)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits List(Of Shape)

        Private ReadOnly m_owner As ShapeContainer

        Friend Sub New(owner As ShapeContainer)
            m_owner = owner
        End Sub

        ''' <summary>
        ''' Only this overload repaints the owner; inherited List members such as Add change the
        ''' list without a repaint, and, unlike PowerPacks, no shape gets a Parent.
        ''' </summary>
        Public Overloads Sub AddRange(shapes As Shape())
            MyBase.AddRange(shapes)
            m_owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each item As Shape In Shapes
                item.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
