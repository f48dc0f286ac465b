' Stand-in for the Visual Basic Power Packs shapes (namespace Microsoft.VisualBasic.PowerPacks):
' Shape, LineShape, RectangleShape, FillStyle and ShapeContainer, the control that holds the shapes
' of a form or group box and draws them.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' This stub has only transparent and solid fills. The Power Packs enumeration also has hatch
    ''' patterns.
    ''' </summary>
    Public Enum FillStyle
        Transparent = 0
        Solid = 1
    End Enum

    Public MustInherit Class Shape
        Inherits Component

        Private _borderColor As Color = SystemColors.WindowText
        Friend Contenedor As ShapeContainer

        Public Property Name As String

        Public Property BorderColor As Color
            Get
                Return _borderColor
            End Get
            Set(value As Color)
                _borderColor = value
                Redibujar()
            End Set
        End Property

        Friend MustOverride Sub Dibujar(g As Graphics)

        Protected Sub Redibujar()
            If Contenedor IsNot Nothing Then Contenedor.Invalidate()
        End Sub

    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2), in the container's coordinates.</summary>
    Public Class LineShape
        Inherits Shape

        Private _x1, _y1, _x2, _y2 As Integer

        Public Property X1 As Integer
            Get
                Return _x1
            End Get
            Set(value As Integer)
                _x1 = value : Redibujar()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return _y1
            End Get
            Set(value As Integer)
                _y1 = value : Redibujar()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return _x2
            End Get
            Set(value As Integer)
                _x2 = value : Redibujar()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return _y2
            End Get
            Set(value As Integer)
                _y2 = value : Redibujar()
            End Set
        End Property

        ''' <summary>
        ''' The line is always drawn solid and one pixel wide here. The Power Packs shapes also
        ''' honour BorderWidth and BorderStyle.
        ''' </summary>
        Friend Overrides Sub Dibujar(g As Graphics)
            Using lapiz As New Pen(BorderColor)
                g.DrawLine(lapiz, _x1, _y1, _x2, _y2)
            End Using
        End Sub

    End Class

    ''' <summary>A rectangle at Location of Size, outlined in BorderColor and, with
    ''' FillStyle.Solid, filled with FillColor.</summary>
    Public Class RectangleShape
        Inherits Shape

        Private _location As Point
        Private _size As New Size(75, 23)
        Private _fillColor As Color = Color.Transparent
        Private _fillStyle As FillStyle = FillStyle.Transparent

        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(value As Point)
                _location = value : Redibujar()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(value As Size)
                _size = value : Redibujar()
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return _fillColor
            End Get
            Set(value As Color)
                _fillColor = value : Redibujar()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return _fillStyle
            End Get
            Set(value As FillStyle)
                _fillStyle = value : Redibujar()
            End Set
        End Property

        Friend Overrides Sub Dibujar(g As Graphics)
            Dim r As New Rectangle(_location, _size)
            If _fillStyle = FillStyle.Solid Then
                Using pincel As New SolidBrush(_fillColor)
                    g.FillRectangle(pincel, r)
                End Using
            End If
            Using lapiz As New Pen(BorderColor)
                g.DrawRectangle(lapiz, r)
            End Using
        End Sub

    End Class

    ''' <summary>The shapes of one container, drawn in the order they were added.</summary>
    Public Class ShapeCollection

        Private ReadOnly _dueño As ShapeContainer
        Private ReadOnly _formas As New List(Of Shape)

        Friend Sub New(dueño As ShapeContainer)
            _dueño = dueño
        End Sub

        Public Sub AddRange(shapes As Shape())
            For Each s In shapes
                s.Contenedor = _dueño
                _formas.Add(s)
            Next
            _dueño.Invalidate()
        End Sub

        Friend ReadOnly Property Todas As IEnumerable(Of Shape)
            Get
                Return _formas
            End Get
        End Property

    End Class

    ''' <summary>The control, behind the other controls of its parent, on which the shapes are drawn.</summary>
    Public Class ShapeContainer
        Inherits UserControl

        Private ReadOnly _formas As ShapeCollection

        Public Sub New()
            _formas = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return _formas
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s In _formas.Todas
                s.Dibujar(e.Graphics)
            Next
        End Sub

    End Class

End Namespace
