' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, RectangleShape).
Namespace Microsoft.VisualBasic.PowerPacks
    ''' <summary>
    ''' Fills its parent and paints its shapes over the parent's background (its BackColor is
    ''' transparent). A click on a shape's border raises that shape's Click, the topmost shape (the
    ''' first in Shapes) first; focus and PreviewKeyDown go to the current shape, the first visible
    ''' one.
    ''' </summary>
    Public Class ShapeContainer
        Inherits Control
        Private ReadOnly m_oShapes As ShapeCollection

        Public Sub New()
            m_oShapes = New ShapeCollection(Me)
            Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Me.BackColor = Color.Transparent
            Me.Dock = DockStyle.Fill
        End Sub

        Public ReadOnly Property Shapes() As ShapeCollection
            Get
                Return m_oShapes
            End Get
        End Property

        Private Function CurrentShape() As Shape
            For Each oShape As Shape In m_oShapes.Items
                If oShape.Visible Then Return oShape
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            For i As Integer = m_oShapes.Items.Count - 1 To 0 Step -1
                If m_oShapes.Items(i).Visible Then m_oShapes.Items(i).Draw(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each oShape As Shape In m_oShapes.Items
                If oShape.Visible AndAlso oShape.BorderContains(e.Location) Then
                    oShape.RaiseClick(e)
                    Exit For
                End If
            Next
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            Dim oShape As Shape = CurrentShape()
            If oShape IsNot Nothing Then oShape.RaiseEnter(e)
        End Sub

        Protected Overrides Sub OnPreviewKeyDown(ByVal e As PreviewKeyDownEventArgs)
            MyBase.OnPreviewKeyDown(e)
            Dim oShape As Shape = CurrentShape()
            If oShape IsNot Nothing Then oShape.RaisePreviewKeyDown(e)
        End Sub
    End Class

    ''' <summary>
    ''' The shapes of a ShapeContainer; adding a shape tells it its container.
    ''' </summary>
    Public Class ShapeCollection
        Private ReadOnly m_oOwner As ShapeContainer
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(ByVal Owner As ShapeContainer)
            m_oOwner = Owner
        End Sub

        ''' <summary>
        ''' In this stub AddRange is the only way to add shapes, and none can be taken out again.
        ''' PowerPacks' ShapeCollection also has Add, Remove, Clear and an indexer.
        ''' </summary>
        Public Sub AddRange(ByVal TheShapes() As Shape)
            For Each oShape As Shape In TheShapes
                Me.Items.Add(oShape)
                oShape.Container = m_oOwner
            Next
            m_oOwner.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' A shape drawn by its ShapeContainer as a border of BorderWidth inside its outline; setting a
    ''' property repaints the container.
    ''' </summary>
    Public MustInherit Class Shape
        ''' <summary>
        ''' Only Click, Enter and PreviewKeyDown exist in this stub. PowerPacks' Shape also raises
        ''' mouse events such as MouseDown and DoubleClick, key events such as KeyDown, and Leave,
        ''' and none of these can be handled here.
        ''' </summary>
        Public Event Click As EventHandler
        Public Event Enter As EventHandler
        Public Event PreviewKeyDown As PreviewKeyDownEventHandler

        Private m_oContainer As ShapeContainer
        Private m_bVisible As Boolean = True
        Private m_oBorderColor As Color = SystemColors.WindowText
        Private m_iBorderWidth As Integer = 1

        Public Property Name() As String = ""
        ''' <summary>Accepted for the designer; the selection is not drawn.</summary>
        Public Property SelectionColor() As Color = SystemColors.Highlight

        Friend Property Container() As ShapeContainer
            Get
                Return m_oContainer
            End Get
            Set(ByVal value As ShapeContainer)
                m_oContainer = value
                Me.Invalidate()
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return m_bVisible
            End Get
            Set(ByVal value As Boolean)
                m_bVisible = value
                Me.Invalidate()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return m_oBorderColor
            End Get
            Set(ByVal value As Color)
                m_oBorderColor = value
                Me.Invalidate()
            End Set
        End Property

        Public Property BorderWidth() As Integer
            Get
                Return m_iBorderWidth
            End Get
            Set(ByVal value As Integer)
                m_iBorderWidth = value
                Me.Invalidate()
            End Set
        End Property

        Protected Sub Invalidate()
            If m_oContainer IsNot Nothing Then m_oContainer.Invalidate()
        End Sub

        ''' <summary>The line along the middle of the border, in container coordinates.</summary>
        Protected MustOverride Function GetOutline() As Drawing2D.GraphicsPath

        Friend Sub Draw(ByVal g As Graphics)
            Using oPath As Drawing2D.GraphicsPath = Me.GetOutline(), oPen As New Pen(m_oBorderColor, m_iBorderWidth)
                g.DrawPath(oPen, oPath)
            End Using
        End Sub

        Friend Function BorderContains(ByVal pt As Point) As Boolean
            Using oPath As Drawing2D.GraphicsPath = Me.GetOutline(), oPen As New Pen(m_oBorderColor, m_iBorderWidth)
                Return oPath.IsOutlineVisible(pt, oPen)
            End Using
        End Function

        Friend Sub RaiseClick(ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Sub RaiseEnter(ByVal e As EventArgs)
            RaiseEvent Enter(Me, e)
        End Sub

        Friend Sub RaisePreviewKeyDown(ByVal e As PreviewKeyDownEventArgs)
            RaiseEvent PreviewKeyDown(Me, e)
        End Sub
    End Class

    ''' <summary>
    ''' A rectangle, with rounded corners of CornerRadius (outer edge) when it is above 0.
    ''' </summary>
    Public Class RectangleShape
        Inherits Shape
        Private m_rBounds As Rectangle
        Private m_iCornerRadius As Integer

        Public Property CornerRadius() As Integer
            Get
                Return m_iCornerRadius
            End Get
            Set(ByVal value As Integer)
                m_iCornerRadius = value
                Me.Invalidate()
            End Set
        End Property

        Public Property Bounds() As Rectangle
            Get
                Return m_rBounds
            End Get
            Set(ByVal value As Rectangle)
                m_rBounds = value
                Me.Invalidate()
            End Set
        End Property

        Public Property Location() As Point
            Get
                Return m_rBounds.Location
            End Get
            Set(ByVal value As Point)
                Me.Bounds = New Rectangle(value, m_rBounds.Size)
            End Set
        End Property

        Public Property Size() As Size
            Get
                Return m_rBounds.Size
            End Get
            Set(ByVal value As Size)
                Me.Bounds = New Rectangle(m_rBounds.Location, value)
            End Set
        End Property

        ''' <summary>
        ''' This is read-only in this stub, unlike PowerPacks, where setting a shape's Top moves it.
        ''' Here a shape is moved through Location or Bounds.
        ''' </summary>
        Public ReadOnly Property Top() As Integer
            Get
                Return m_rBounds.Top
            End Get
        End Property

        Public ReadOnly Property Bottom() As Integer
            Get
                Return m_rBounds.Bottom
            End Get
        End Property

        Protected Overrides Function GetOutline() As Drawing2D.GraphicsPath
            Dim rect As RectangleF = m_rBounds
            Dim sHalf As Single = Me.BorderWidth / 2.0F
            rect.Inflate(-sHalf, -sHalf)
            Dim oPath As New Drawing2D.GraphicsPath()
            Dim sDiameter As Single = Math.Min(2 * (m_iCornerRadius - sHalf), Math.Min(rect.Width, rect.Height))
            If sDiameter <= 0 Then
                oPath.AddRectangle(rect)
            Else
                oPath.AddArc(rect.X, rect.Y, sDiameter, sDiameter, 180, 90)
                oPath.AddArc(rect.Right - sDiameter, rect.Y, sDiameter, sDiameter, 270, 90)
                oPath.AddArc(rect.Right - sDiameter, rect.Bottom - sDiameter, sDiameter, sDiameter, 0, 90)
                oPath.AddArc(rect.X, rect.Bottom - sDiameter, sDiameter, sDiameter, 90, 90)
                oPath.CloseFigure()
            End If
            Return oPath
        End Function
    End Class
End Namespace
