' Converts between device pixels and printer-style scale units (twips, points, pixels, characters,
' inches, millimetres, centimetres, himetric and a user-defined space) for one drawing surface.
' Each mode has a zoom factor that gives units per hundredth of an inch. A pixel value is first
' divided by dpi/100 to get hundredths of an inch, then multiplied by the zoom; positions also add
' the user origin. The current position is stored in pixels, so a scale change gives it new
' coordinates without moving it. The margin bounds and dpi must be set before any conversion,
' because the user zoom and the pixel factors divide by them.
Option Strict On
Option Explicit On
Imports Point = System.Drawing.Point
Imports Rectangle = System.Drawing.Rectangle

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Friend Class CoordinateSpace

    ' Constants
    Private Const TwipsPerInch As Single = 1440.0F

    ' The pixel characteristics, in dots per inch (DPI).
    ' Both values should be the same, but we allow for assymetry.
    Private m_dpiX As Single
    Private m_dpiY As Single

    ' The user-defined coordinate space.
    ' Only used if m_scaleMode = 0.
    Private m_scaleMode As Short
    ''' <summary>
    ''' Origin and extents of the user space. The Scale method and the ScaleLeft/Top/Width/Height
    ''' setters write them, and any fixed ScaleMode resets all four to zero.
    ''' </summary>
    Private m_originX As Single
    Private m_originY As Single
    ''' <summary>
    ''' The current position is kept in device pixels rather than scale units, so CurrentX and
    ''' CurrentY still point at the same physical spot after the scale changes.
    ''' </summary>
    Private m_positionX As Single
    Private m_positionY As Single
    Private m_userWidth As Single
    Private m_userHeight As Single

    ' The size and origin of the drawing surface.
    Private m_marginBounds As Rectangle


#Region " Constructors "

    ' Initialize to twips coordinate space and no local origin.
    Public Sub New(ByVal marginBounds As Rectangle, ByVal dpiX As Single, ByVal dpiY As Single)
        ' Bounds and dpi are stored first because every conversion, and the user zoom, divides by
        ' them.
        Me.SetMarginBounds(marginBounds)
        Me.SetDpi(dpiX, dpiY)

        m_scaleMode = ScaleModeConstants.vbTwips
        m_positionX = 0.0F
        m_positionY = 0.0F
        m_originX = 0.0F
        m_originY = 0.0F
        m_userWidth = 0.0F
        m_userHeight = 0.0F
    End Sub

#End Region


#Region " Public Properties "


    ''' <summary>
    ''' Goes through FromPixelsX and ToPixelsX, so the value is in current scale units and includes
    ''' ScaleLeft. For example, at 600 dpi in twips, setting 1440 stores 1440 / 14.4 * 6 = 600
    ''' pixels.
    ''' </summary>
    Public Property CurrentX() As Single
        Get
            Return Me.FromPixelsX(m_positionX)
        End Get
        Set(ByVal Value As Single)
            m_positionX = Me.ToPixelsX(Value)
        End Set
    End Property


    Public Property CurrentY() As Single
        Get
            Return Me.FromPixelsY(m_positionY)
        End Get
        Set(ByVal Value As Single)
            m_positionY = Me.ToPixelsY(Value)
        End Set
    End Property


    ''' <summary>
    ''' Resetting to twips goes through the ScaleMode setter, which also clears the user origin and
    ''' extents.
    ''' </summary>
    Public Sub [Scale]()
        Me.ScaleMode = ScaleModeConstants.vbTwips
    End Sub

    Public Sub [Scale](ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        CheckOverflow(x1)
        CheckOverflow(y1)
        CheckOverflow(x2)
        CheckOverflow(y2)

        ' Only a zero-length range is rejected. If x2 < x1 the width is negative, which flips the
        ' axis because the zoom becomes negative.
        If NearZero(x2 - x1) Then
            Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
        End If
        If NearZero(y2 - y1) Then
            Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
        End If

        ' Example: Scale(0, 0, 100, 50) with margins 800 wide gives a ZoomX of 100 / 800 = 0.125
        ' units per hundredth of an inch.
        m_originX = x1
        m_originY = y1
        m_userWidth = x2 - x1
        m_userHeight = y2 - y1
        m_scaleMode = ScaleModeConstants.vbUser
    End Sub


    Public Property ScaleHeight() As Single
        Get
            If m_scaleMode = ScaleModeConstants.vbUser Then
                Return m_userHeight
            Else
                ' Outside user mode this is the margin height converted from hundredths of an
                ' inch. For example, 1000 in twips gives 1000 * 14.4 = 14400.
                Return m_marginBounds.Height * ZoomY
            End If
        End Get
        Set(ByVal Value As Single)
            CheckOverflow(Value)
            If NearZero(Value) Then
                Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
            End If
            ' Entering user mode first copies the width and height in the old units, so only the
            ' height is replaced. For example, from twips with margins 800 wide, setting
            ' ScaleHeight to 100 leaves ScaleWidth at 11520.
            Me.ScaleMode = ScaleModeConstants.vbUser
            m_userHeight = Value
        End Set
    End Property


    Public Property ScaleLeft() As Single
        Get
            Return m_originX
        End Get
        Set(ByVal Value As Single)
            CheckOverflow(Value)
            ' Entering user mode resets the origin to zero, so the new left is assigned after that
            ' call.
            Me.ScaleMode = ScaleModeConstants.vbUser
            m_originX = Value
        End Set
    End Property


    Public Property ScaleMode() As Short
        Get
            Return m_scaleMode
        End Get
        Set(ByVal Value As Short)
            ' The upper bound is vbCentimeters, so vbHimetric is accepted by ScaleX and ScaleY but
            ' not as the current mode.
            If Value < ScaleModeConstants.vbUser OrElse Value > ScaleModeConstants.vbCentimeters Then
                Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
            End If

            If Value <> ScaleModeConstants.vbUser Then
                m_originX = 0.0F
                m_originY = 0.0F
                m_userWidth = 0.0F
                m_userHeight = 0.0F
            ElseIf Value = ScaleModeConstants.vbUser AndAlso m_scaleMode <> ScaleModeConstants.vbUser Then
                m_originX = 0.0F
                m_originY = 0.0F
                m_userWidth = Me.ScaleWidth
                m_userHeight = Me.ScaleHeight
            Else
                ' Already user; no change.
            End If

            ' The mode is stored last because the branches above depend on the previous mode.
            m_scaleMode = Value
        End Set
    End Property


    Public Property ScaleTop() As Single
        Get
            Return m_originY
        End Get
        Set(ByVal Value As Single)
            CheckOverflow(Value)
            Me.ScaleMode = ScaleModeConstants.vbUser
            m_originY = Value
        End Set
    End Property


    Public Property ScaleWidth() As Single
        Get
            If m_scaleMode = ScaleModeConstants.vbUser Then
                Return m_userWidth
            Else
                Return m_marginBounds.Width * ZoomX
            End If
        End Get
        Set(ByVal Value As Single)
            CheckOverflow(Value)
            If NearZero(Value) Then
                Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
            End If
            Me.ScaleMode = ScaleModeConstants.vbUser
            m_userWidth = Value
        End Set
    End Property


    Public Function ScaleX(ByVal value As Single, ByVal fromScale As Short, ByVal toScale As Short) As Single
        ' DefaultShortValue (-1) stands for the current mode in toScale only. A -1 in fromScale
        ' fails the range check.
        If toScale = GlobalModule.DefaultShortValue Then
            toScale = ScaleMode
        End If

        If fromScale < ScaleModeConstants.vbUser OrElse fromScale > ScaleModeConstants.vbHimetric Then
            Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
        End If
        If toScale < ScaleModeConstants.vbUser OrElse toScale > ScaleModeConstants.vbHimetric Then
            Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
        End If

        ' Can't convert to or from user coordinates unless the scale mode is user-defined.
        If fromScale = ScaleModeConstants.vbUser OrElse toScale = ScaleModeConstants.vbUser Then
            ' Error 5 is InvalidProcedureCall. Outside user mode the user extents are zero, so the
            ' user zoom would be 0.
            If ScaleMode <> ScaleModeConstants.vbUser Then
                Err.Raise(5)
            End If
        End If

        Me.CheckOverflow(value)

        ' Both zooms are units per hundredth of an inch, so their ratio converts directly. For
        ' example, 1440 twips to inches is 1440 * 0.01 / 14.4 = 1.
        Return ((value * Me.ZoomX(toScale)) / Me.ZoomX(fromScale))
    End Function


    Public Function ScaleY(ByVal value As Single, ByVal fromScale As Short, ByVal toScale As Short) As Single
        If toScale = GlobalModule.DefaultShortValue Then
            toScale = ScaleMode
        End If

        If fromScale < ScaleModeConstants.vbUser OrElse fromScale > ScaleModeConstants.vbHimetric Then
            Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
        End If
        If toScale < ScaleModeConstants.vbUser OrElse toScale > ScaleModeConstants.vbHimetric Then
            Err.Raise(GlobalModule.ErrorCode.InvalidPropertyValue)
        End If

        ' Can't convert to or from user coordinates unless the scale mode is user-defined.
        If fromScale = ScaleModeConstants.vbUser OrElse toScale = ScaleModeConstants.vbUser Then
            If ScaleMode <> ScaleModeConstants.vbUser Then
                Err.Raise(5)
            End If
        End If

        Me.CheckOverflow(value)

        ' This uses the vertical zooms, where vbCharacters is 0.06 rather than 0.12.
        Return ((value * Me.ZoomY(toScale)) / Me.ZoomY(fromScale))
    End Function


    Public ReadOnly Property TwipsPerPixelX() As Single
        Get
            ' Example: at 600 dpi one pixel is 1440 / 600 = 2.4 twips.
            Return TwipsPerInch / m_dpiX
        End Get
    End Property


    Public ReadOnly Property TwipsPerPixelY() As Single
        Get
            Return TwipsPerInch / m_dpiY
        End Get
    End Property

#End Region


#Region " Public Methods "

    Public Function FromPixelsHeight(ByVal height As Single) As Single
        ' A height is a distance, not a position, so unlike FromPixelsY no origin is added.
        Return ((height * Me.ZoomY) / (m_dpiY / 100.0F))
    End Function


    Public Function FromPixelsWidth(ByVal width As Single) As Single
        Return ((width * Me.ZoomX) / (m_dpiX / 100.0F))
    End Function


    Public Function FromPixelsX(ByVal x As Single) As Single
        ' Example: at 600 dpi in twips with origin 0, 600 pixels give 600 * 14.4 / 6 = 1440.
        Return (m_originX + ((x * Me.ZoomX) / (m_dpiX / 100.0F)))
    End Function


    Public Function FromPixelsY(ByVal y As Single) As Single
        Return (m_originY + ((y * Me.ZoomY) / (m_dpiY / 100.0F)))
    End Function


    Public Sub SetDpi(ByVal dpiX As Single, ByVal dpiY As Single)
        ' The new dpi values apply from the next conversion. Positions already stored in pixels
        ' are not rescaled.
        m_dpiX = dpiX
        m_dpiY = dpiY
    End Sub


    Public Sub SetMarginBounds(ByVal marginBounds As Rectangle)
        ' In user mode the zoom depends on these bounds, so the same user coordinates map to new
        ' pixels after a change.
        m_marginBounds = marginBounds
    End Sub


    Public Function ToPixelsHeight(ByVal height As Single) As Single
        Dim value As Single = (height / Me.ZoomY) * (m_dpiY / 100.0F)
        CheckOverflow(value)
        Return value
    End Function


    Public Function ToPixelsWidth(ByVal width As Single) As Single
        Dim value As Single = (width / Me.ZoomX) * (m_dpiX / 100.0F)
        CheckOverflow(value)
        Return value
    End Function


    Public Function ToPixelsX(ByVal x As Single) As Single
        ' The origin is subtracted before scaling, the inverse of FromPixelsX. For example, with
        ' ScaleLeft 100, x = 100 maps to pixel 0.
        Dim value As Single = ((x - m_originX) / Me.ZoomX) * (m_dpiX / 100.0F)
        CheckOverflow(value)
        Return value
    End Function


    Public Function ToPixelsY(ByVal y As Single) As Single
        Dim value As Single = ((y - m_originY) / Me.ZoomY) * (m_dpiY / 100.0F)
        CheckOverflow(value)
        Return value
    End Function

#End Region


#Region " Private Methods "

    Private Sub CheckOverflow(ByVal value As Single)
        ' Magnitudes beyond Int32.MaxValue, including infinities, raise VB error 6.
        If System.Math.Abs(value) > System.Int32.MaxValue Then
            Err.Raise(GlobalModule.ErrorCode.Overflow)
        End If
    End Sub


    Private Function NearZero(ByVal value As Single) As Boolean
        ' Used to reject zero widths and heights. Any magnitude below 1e-10 counts as zero.
        Return Math.Abs(value) < 1.0E-10F
    End Function

#End Region


#Region " Private Properties "

    Private ReadOnly Property ZoomX() As Single
        Get
            Return Me.ZoomX(m_scaleMode)
        End Get
    End Property


    ''' <summary>
    ''' Units per hundredth of an inch for each mode: 14.4 twips, 0.72 points, dpi/100 pixels, 0.12
    ''' characters (120 twips each), 0.01 inches, 0.254 mm, 0.0254 cm and 25.4 himetric. User mode
    ''' divides the user width by the margin width.
    ''' </summary>
    Private ReadOnly Property ZoomX(ByVal mode As Short) As Single
        Get
            Select Case mode
                Case ScaleModeConstants.vbUser
                    Return (m_userWidth / m_marginBounds.Width)
                Case ScaleModeConstants.vbTwips
                    Return ((1.0F * Me.TwipsPerInch) / 100.0F)
                Case ScaleModeConstants.vbPoints
                    Return 0.72F
                Case ScaleModeConstants.vbPixels
                    Return ((1.0F / 100.0F) * m_dpiX)
                Case ScaleModeConstants.vbCharacters
                    Return 0.12F
                Case ScaleModeConstants.vbInches
                    Return ((1.0F * Me.TwipsPerInch) / (100.0F * TwipsPerInch))
                Case ScaleModeConstants.vbMillimeters
                    Return 0.254F
                Case ScaleModeConstants.vbCentimeters
                    Return 0.0254F
                Case ScaleModeConstants.vbHimetric
                    Return 25.4F
                ' The range checks in ScaleMode, ScaleX and ScaleY admit only the modes listed
                ' above.
                Case Else
                    Return 0.0F
            End Select
        End Get
    End Property


    Private ReadOnly Property ZoomY() As Single
        Get
            Return Me.ZoomY(m_scaleMode)
        End Get
    End Property


    ''' <summary>
    ''' Same table as ZoomX except that a character is 0.06 per hundredth of an inch (240 twips
    ''' tall), and user mode uses heights.
    ''' </summary>
    Private ReadOnly Property ZoomY(ByVal mode As Short) As Single
        Get
            Select Case mode
                Case ScaleModeConstants.vbUser
                    Return (m_userHeight / m_marginBounds.Height)
                Case ScaleModeConstants.vbTwips
                    Return ((1.0F * Me.TwipsPerInch) / 100.0F)
                Case ScaleModeConstants.vbPoints
                    Return 0.72F
                Case ScaleModeConstants.vbPixels
                    Return ((1.0F / 100.0F) * m_dpiY)
                Case ScaleModeConstants.vbCharacters
                    Return 0.06F
                Case ScaleModeConstants.vbInches
                    Return ((1.0F * Me.TwipsPerInch) / (100.0F * TwipsPerInch))
                Case ScaleModeConstants.vbMillimeters
                    Return 0.254F
                Case ScaleModeConstants.vbCentimeters
                    Return 0.0254F
                Case ScaleModeConstants.vbHimetric
                    Return 25.4F
                Case Else
                    Return 0.0F
            End Select
        End Get
    End Property

#End Region


End Class
End Namespace
