' Stand-in for Microsoft.VisualBasic.PowerPacks, which no package registry here serves. It holds
' only the members the installer's progress screen uses: a ShapeContainer control that paints its
' rectangle shapes, and repaints when a shape's width, fill colour or visibility changes.
Namespace Microsoft.VisualBasic.PowerPacks

    Public Enum BackStyle
        Transparent = 0
        Opaque = 1
    End Enum

    Public MustInherit Class Shape
        Private shown As Boolean = True
        Friend Container As ShapeContainer

        Public Property Name As String
        Public Property BorderColor As Color = SystemColors.WindowText

        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(ByVal value As Boolean)
                If value = shown Then Return
                shown = value
                Repaint()
            End Set
        End Property

        Protected Sub Repaint()
            ' At once, since the installer changes the bar while it holds the UI thread.
            If Container IsNot Nothing Then Container.Refresh()
        End Sub

        Friend MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    Public Class RectangleShape
        Inherits Shape
        Private bounds As Rectangle
        Private fill As Color = SystemColors.Control

        Public Property BackStyle As BackStyle = BackStyle.Transparent

        ''' <summary>
        ''' Setting Location or Size only stores the bounds and does not repaint, unlike the
        ''' PowerPacks RectangleShape, which redraws itself when moved or resized.
        ''' </summary>
        Public Property Location As Point
            Get
                Return bounds.Location
            End Get
            Set(ByVal value As Point)
                bounds.Location = value
            End Set
        End Property

        Public Property Size As Size
            Get
                Return bounds.Size
            End Get
            Set(ByVal value As Size)
                bounds.Size = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return bounds.Width
            End Get
            Set(ByVal value As Integer)
                If value = bounds.Width Then Return
                bounds.Width = value
                Repaint()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return fill
            End Get
            Set(ByVal value As Color)
                If value = fill Then Return
                fill = value
                Repaint()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            If Not Visible Then Return
            If BackStyle = BackStyle.Opaque Then
                Using brush As New SolidBrush(fill)
                    g.FillRectangle(brush, bounds)
                End Using
            End If
            Using pen As New Pen(BorderColor)
                g.DrawRectangle(pen, bounds)
            End Using
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)
        Private ReadOnly owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' Only AddRange links shapes to this container; a shape added through the inherited Add
        ''' keeps a null Container and never repaints on change, unlike PowerPacks, whose Add sets
        ''' the owner too.
        ''' </summary>
        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                s.Container = owner
                Add(s)
            Next
            owner.Invalidate()
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control

        Public ReadOnly Property Shapes As ShapeCollection

        Public Sub New()
            Shapes = New ShapeCollection(Me)
            ' Transparent, so what the form paints beneath the container shows through.
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
