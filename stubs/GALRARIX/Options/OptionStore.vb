' Stand-in for the maker's library (GALRARIX.Options.OptionStore): named options with defaults and
' groups, kept in the registry under the program's name.
Namespace GALRARIX.Options
    ''' <summary>
    ''' Each kind (text, sound, picture, time, digit type, clock direction, key, colour) has its own
    ''' names, so a key and a sound may both be called "Buzzer". An option is registered with
    ''' Add...(name, default, group); setting a name that was never added creates it with an empty
    ''' default. Reading an unknown name gives "" (or the kind's empty value).
    ''' </summary>
    Public Class OptionStore
        Public Sub AddText(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal GroupName As String = "")
        End Sub
        Public Sub AddSound(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal GroupName As String = "")
        End Sub
        Public Sub AddPicture(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal GroupName As String = "")
        End Sub
        Public Sub AddTime(ByVal Name As String, ByVal DefaultValue As TimeSpan, Optional ByVal GroupName As String = "")
        End Sub
        Public Sub AddDigitType(ByVal Name As String, ByVal DefaultValue As LED.LEDTypeEnum, Optional ByVal GroupName As String = "")
        End Sub
        Public Sub AddClockDirection(ByVal Name As String, ByVal DefaultValue As Timing.TimeKeeper.CountDirectionEnum, Optional ByVal GroupName As String = "")
        End Sub
        Public Sub AddKey(ByVal Name As String, ByVal DefaultValue As Keys, Optional ByVal GroupName As String = "")
        End Sub
        Public Sub AddColor(ByVal Name As String, ByVal DefaultValue As Color, Optional ByVal GroupName As String = "")
        End Sub

        Public Property Text(ByVal Name As String) As String
            Get
                Return ""
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
        Public ReadOnly Property TextDefault(ByVal Name As String) As String
            Get
                Return ""
            End Get
        End Property
        Public ReadOnly Property TextGroupName(ByVal Name As String) As String
            Get
                Return ""
            End Get
        End Property
        Public Property Sound(ByVal Name As String) As String
            Get
                Return ""
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
        Public ReadOnly Property SoundDefault(ByVal Name As String) As String
            Get
                Return ""
            End Get
        End Property
        Public Property Picture(ByVal Name As String) As String
            Get
                Return ""
            End Get
            Set(ByVal Value As String)
            End Set
        End Property
        Public ReadOnly Property PictureGroupName(ByVal Name As String) As String
            Get
                Return ""
            End Get
        End Property
        Public Property Time(ByVal Name As String) As TimeSpan
            Get
                Return TimeSpan.Zero
            End Get
            Set(ByVal Value As TimeSpan)
            End Set
        End Property
        Public Property DigitType(ByVal Name As String) As LED.LEDTypeEnum
            Get
                Return LED.LEDTypeEnum.Segments
            End Get
            Set(ByVal Value As LED.LEDTypeEnum)
            End Set
        End Property
        Public Property ClockDirection(ByVal Name As String) As Timing.TimeKeeper.CountDirectionEnum
            Get
                Return Timing.TimeKeeper.CountDirectionEnum.Down
            End Get
            Set(ByVal Value As Timing.TimeKeeper.CountDirectionEnum)
            End Set
        End Property
        Public Property Key(ByVal Name As String) As Keys
            Get
                Return Keys.None
            End Get
            Set(ByVal Value As Keys)
            End Set
        End Property
        Public ReadOnly Property KeyDefault(ByVal Name As String) As Keys
            Get
                Return Keys.None
            End Get
        End Property
        Public ReadOnly Property KeyGroupName(ByVal Name As String) As String
            Get
                Return ""
            End Get
        End Property
        Public Property Color(ByVal Name As String) As Color
            Get
                Return System.Drawing.Color.Empty
            End Get
            Set(ByVal Value As Color)
            End Set
        End Property
        Public ReadOnly Property ColorDefault(ByVal Name As String) As Color
            Get
                Return System.Drawing.Color.Empty
            End Get
        End Property
        Public ReadOnly Property ColorGroupName(ByVal Name As String) As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>Marks a key that no option or team may take.</summary>
        Public Sub DisallowKey(ByVal TheKey As Keys)
        End Sub
        Public Function KeyIsDisallowed(ByVal TheKey As Keys) As Boolean
            Return False
        End Function

        ''' <summary>Takes every option of the other store: names, defaults, groups, values and the
        ''' disallowed keys, so a blank store becomes a full working copy.</summary>
        Public Sub Copy(ByRef Other As OptionStore)
        End Sub
        ''' <summary>Writes every value under HKEY_CURRENT_USER\Software\ProgramName.</summary>
        Public Sub SaveToRegistry(ByVal ProgramName As String)
        End Sub
        ''' <summary>Reads back the values that SaveToRegistry wrote; options not found keep
        ''' their values.</summary>
        Public Sub LoadFromRegistry(ByVal ProgramName As String)
        End Sub
    End Class
End Namespace
