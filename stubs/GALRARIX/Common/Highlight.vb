' Stand-in for the maker's library (GALRARIX.Common.Highlight): a frame drawn round the selected
' element.
Namespace GALRARIX.Common
    ''' <summary>
    ''' Placed on a form, it draws a frame in BackColor round the selected element (which may sit
    ''' in nested containers of that form): controls of its own, on top, round the element's
    ''' bounds grown by the thickness: itself is the top side, three strips beside it the others,
    ''' so the element stays visible (Mono ignores a ring-shaped Region on a child control). The
    ''' thickness is Thickness * ThicknessProportion pixels, at least 1 when Thickness > 0, none
    ''' when 0. Nothing, SelectNothing or HideHighlight shows no frame.
    ''' </summary>
    Public Class Highlight
        Inherits Control

        Private m_iThickness As Integer
        Private m_sngThicknessProportion As Single = 1
        Private m_bHideHighlight As Boolean
        Private m_oElement As Control
        ''' <summary>The left, right and bottom sides of the frame.</summary>
        Private m_oSides() As Label = {New Label, New Label, New Label}

        Public Sub New()
            Me.SetStyle(ControlStyles.Selectable, False)
            Me.TabStop = False
            Me.ShowFrame(False)
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            For Each oSide As Label In m_oSides
                oSide.BackColor = Me.BackColor
            Next
            MyBase.OnBackColorChanged(e)
        End Sub

        Private Sub ShowFrame(ByVal Show As Boolean)
            Me.Visible = Show
            For Each oSide As Label In m_oSides
                oSide.Visible = Show
            Next
        End Sub

        Public Property Thickness() As Integer
            Get
                Return m_iThickness
            End Get
            Set(ByVal Value As Integer)
                m_iThickness = Value
                Me.RefreshHighlight()
            End Set
        End Property
        Public Property ThicknessProportion() As Single
            Get
                Return m_sngThicknessProportion
            End Get
            Set(ByVal Value As Single)
                m_sngThicknessProportion = Value
                Me.RefreshHighlight()
            End Set
        End Property
        Public Property HideHighlight() As Boolean
            Get
                Return m_bHideHighlight
            End Get
            Set(ByVal Value As Boolean)
                m_bHideHighlight = Value
                Me.RefreshHighlight()
            End Set
        End Property
        ''' <summary>The element framed now, or Nothing.</summary>
        Public ReadOnly Property CurrentElement() As Control
            Get
                Return m_oElement
            End Get
        End Property

        ''' <summary>Frames Element (Nothing: no frame). TakeFocus also moves the focus to it,
        ''' or, for Nothing, takes the focus off the form's active control.</summary>
        Public Sub SelectedElement(ByVal Element As Control, ByVal TakeFocus As Boolean)
            m_oElement = Element
            Dim iThick As Integer = CInt(m_iThickness * m_sngThicknessProportion)
            If m_iThickness > 0 AndAlso iThick < 1 Then iThick = 1

            If Element Is Nothing OrElse Element.Parent Is Nothing OrElse Me.Parent Is Nothing OrElse iThick <= 0 Then
                Me.ShowFrame(False)
            Else
                Dim oFrame As Rectangle = Me.Parent.RectangleToClient(Element.Parent.RectangleToScreen(Element.Bounds))
                oFrame.Inflate(iThick, iThick)
                Me.Bounds = New Rectangle(oFrame.Left, oFrame.Top, oFrame.Width, iThick)
                m_oSides(0).Bounds = New Rectangle(oFrame.Left, oFrame.Top, iThick, oFrame.Height)
                m_oSides(1).Bounds = New Rectangle(oFrame.Right - iThick, oFrame.Top, iThick, oFrame.Height)
                m_oSides(2).Bounds = New Rectangle(oFrame.Left, oFrame.Bottom - iThick, oFrame.Width, iThick)
                For Each oSide As Label In m_oSides
                    If oSide.Parent IsNot Me.Parent Then Me.Parent.Controls.Add(oSide)
                    oSide.BringToFront()
                Next
                Me.BringToFront()
                Me.ShowFrame(Not m_bHideHighlight)
            End If

            If TakeFocus Then
                If Element IsNot Nothing Then
                    Element.Focus()
                ElseIf Me.FindForm() IsNot Nothing Then
                    Me.FindForm().ActiveControl = Nothing
                End If
            End If
        End Sub
        Public Sub SelectNothing()
            Me.SelectedElement(Nothing, False)
        End Sub
        ''' <summary>Redraws the frame after the element moved or resized.</summary>
        Public Sub RefreshHighlight()
            Me.SelectedElement(m_oElement, False)
        End Sub
    End Class
End Namespace
