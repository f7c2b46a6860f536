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

        Private Class OptionEntry
            Public Value As Object
            Public DefaultValue As Object
            Public GroupName As String

            Public Sub New(ByVal Value As Object, ByVal DefaultValue As Object, ByVal GroupName As String)
                Me.Value = Value
                Me.DefaultValue = DefaultValue
                Me.GroupName = GroupName
            End Sub
        End Class

        ''' <summary>The options of one kind; Empty is what an unknown name reads as, and its type
        ''' decides how values are written to the registry.</summary>
        Private Class OptionKind
            Public Empty As Object
            Public Entries As New Dictionary(Of String, OptionEntry)(StringComparer.OrdinalIgnoreCase)

            Public Sub New(ByVal Empty As Object)
                Me.Empty = Empty
            End Sub
        End Class

        Private m_oKinds As New Dictionary(Of String, OptionKind)
        Private m_oDisallowedKeys As New List(Of Keys)

        Public Sub New()
            m_oKinds.Add("Text", New OptionKind(""))
            m_oKinds.Add("Sound", New OptionKind(""))
            m_oKinds.Add("Picture", New OptionKind(""))
            m_oKinds.Add("Time", New OptionKind(TimeSpan.Zero))
            m_oKinds.Add("DigitType", New OptionKind(LED.LEDTypeEnum.Segments))
            m_oKinds.Add("ClockDirection", New OptionKind(Timing.TimeKeeper.CountDirectionEnum.Up))
            m_oKinds.Add("Key", New OptionKind(Keys.None))
            m_oKinds.Add("Color", New OptionKind(System.Drawing.Color.Empty))
        End Sub

        Private Sub AddOption(ByVal Kind As String, ByVal Name As String, ByVal DefaultValue As Object, ByVal GroupName As String)
            m_oKinds(Kind).Entries(Name) = New OptionEntry(DefaultValue, DefaultValue, GroupName)
        End Sub

        Private Function FindEntry(ByVal Kind As String, ByVal Name As String) As OptionEntry
            Dim oEntry As OptionEntry = Nothing
            m_oKinds(Kind).Entries.TryGetValue(Name, oEntry)
            Return oEntry
        End Function

        Friend Function GetValue(ByVal Kind As String, ByVal Name As String) As Object
            Dim oEntry As OptionEntry = FindEntry(Kind, Name)
            If oEntry Is Nothing Then Return m_oKinds(Kind).Empty
            Return oEntry.Value
        End Function

        Friend Function GetDefault(ByVal Kind As String, ByVal Name As String) As Object
            Dim oEntry As OptionEntry = FindEntry(Kind, Name)
            If oEntry Is Nothing Then Return m_oKinds(Kind).Empty
            Return oEntry.DefaultValue
        End Function

        Friend Function GetGroupName(ByVal Kind As String, ByVal Name As String) As String
            Dim oEntry As OptionEntry = FindEntry(Kind, Name)
            If oEntry Is Nothing Then Return ""
            Return oEntry.GroupName
        End Function

        Friend Sub SetValue(ByVal Kind As String, ByVal Name As String, ByVal Value As Object)
            Dim oEntry As OptionEntry = FindEntry(Kind, Name)
            If oEntry Is Nothing Then
                m_oKinds(Kind).Entries(Name) = New OptionEntry(Value, m_oKinds(Kind).Empty, "")
            Else
                oEntry.Value = Value
            End If
        End Sub

        Public Sub AddText(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal GroupName As String = "")
            AddOption("Text", Name, DefaultValue, GroupName)
        End Sub
        Public Sub AddSound(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal GroupName As String = "")
            AddOption("Sound", Name, DefaultValue, GroupName)
        End Sub
        Public Sub AddPicture(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal GroupName As String = "")
            AddOption("Picture", Name, DefaultValue, GroupName)
        End Sub
        Public Sub AddTime(ByVal Name As String, ByVal DefaultValue As TimeSpan, Optional ByVal GroupName As String = "")
            AddOption("Time", Name, DefaultValue, GroupName)
        End Sub
        Public Sub AddDigitType(ByVal Name As String, ByVal DefaultValue As LED.LEDTypeEnum, Optional ByVal GroupName As String = "")
            AddOption("DigitType", Name, DefaultValue, GroupName)
        End Sub
        Public Sub AddClockDirection(ByVal Name As String, ByVal DefaultValue As Timing.TimeKeeper.CountDirectionEnum, Optional ByVal GroupName As String = "")
            AddOption("ClockDirection", Name, DefaultValue, GroupName)
        End Sub
        Public Sub AddKey(ByVal Name As String, ByVal DefaultValue As Keys, Optional ByVal GroupName As String = "")
            AddOption("Key", Name, DefaultValue, GroupName)
        End Sub
        Public Sub AddColor(ByVal Name As String, ByVal DefaultValue As Color, Optional ByVal GroupName As String = "")
            AddOption("Color", Name, DefaultValue, GroupName)
        End Sub

        Public Property Text(ByVal Name As String) As String
            Get
                Return CStr(GetValue("Text", Name))
            End Get
            Set(ByVal Value As String)
                SetValue("Text", Name, Value)
            End Set
        End Property
        Public ReadOnly Property TextDefault(ByVal Name As String) As String
            Get
                Return CStr(GetDefault("Text", Name))
            End Get
        End Property
        Public ReadOnly Property TextGroupName(ByVal Name As String) As String
            Get
                Return GetGroupName("Text", Name)
            End Get
        End Property
        Public Property Sound(ByVal Name As String) As String
            Get
                Return CStr(GetValue("Sound", Name))
            End Get
            Set(ByVal Value As String)
                SetValue("Sound", Name, Value)
            End Set
        End Property
        Public ReadOnly Property SoundDefault(ByVal Name As String) As String
            Get
                Return CStr(GetDefault("Sound", Name))
            End Get
        End Property
        Public Property Picture(ByVal Name As String) As String
            Get
                Return CStr(GetValue("Picture", Name))
            End Get
            Set(ByVal Value As String)
                SetValue("Picture", Name, Value)
            End Set
        End Property
        Public Property Time(ByVal Name As String) As TimeSpan
            Get
                Return CType(GetValue("Time", Name), TimeSpan)
            End Get
            Set(ByVal Value As TimeSpan)
                SetValue("Time", Name, Value)
            End Set
        End Property
        Public Property DigitType(ByVal Name As String) As LED.LEDTypeEnum
            Get
                Return CType(GetValue("DigitType", Name), LED.LEDTypeEnum)
            End Get
            Set(ByVal Value As LED.LEDTypeEnum)
                SetValue("DigitType", Name, Value)
            End Set
        End Property
        Public Property ClockDirection(ByVal Name As String) As Timing.TimeKeeper.CountDirectionEnum
            Get
                Return CType(GetValue("ClockDirection", Name), Timing.TimeKeeper.CountDirectionEnum)
            End Get
            Set(ByVal Value As Timing.TimeKeeper.CountDirectionEnum)
                SetValue("ClockDirection", Name, Value)
            End Set
        End Property
        Public Property Key(ByVal Name As String) As Keys
            Get
                Return CType(GetValue("Key", Name), Keys)
            End Get
            Set(ByVal Value As Keys)
                SetValue("Key", Name, Value)
            End Set
        End Property
        Public Property Color(ByVal Name As String) As Color
            Get
                Return CType(GetValue("Color", Name), Color)
            End Get
            Set(ByVal Value As Color)
                SetValue("Color", Name, Value)
            End Set
        End Property

        ''' <summary>Marks a key that no option or team may take.</summary>
        Public Sub DisallowKey(ByVal TheKey As Keys)
            If Not m_oDisallowedKeys.Contains(TheKey) Then m_oDisallowedKeys.Add(TheKey)
        End Sub
        Public Function KeyIsDisallowed(ByVal TheKey As Keys) As Boolean
            Return m_oDisallowedKeys.Contains(TheKey)
        End Function

        ''' <summary>Takes every option of the other store: names, defaults, groups, values and the
        ''' disallowed keys, so a blank store becomes a full working copy.</summary>
        Public Sub Copy(ByRef Other As OptionStore)
            If Other Is Me Then Exit Sub
            For Each sKind As String In m_oKinds.Keys
                Dim oEntries As Dictionary(Of String, OptionEntry) = m_oKinds(sKind).Entries
                For Each oPair As KeyValuePair(Of String, OptionEntry) In Other.m_oKinds(sKind).Entries
                    oEntries(oPair.Key) = New OptionEntry(oPair.Value.Value, oPair.Value.DefaultValue, oPair.Value.GroupName)
                Next
            Next
            For Each eKey As Keys In Other.m_oDisallowedKeys
                Me.DisallowKey(eKey)
            Next
        End Sub

        ''' <summary>Writes every value under HKEY_CURRENT_USER\Software\ProgramName.</summary>
        Public Sub SaveToRegistry(ByVal ProgramName As String)
            For Each oKind As KeyValuePair(Of String, OptionKind) In m_oKinds
                Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryPath(ProgramName, oKind.Key))
                    For Each oPair As KeyValuePair(Of String, OptionEntry) In oKind.Value.Entries
                        oKey.SetValue(oPair.Key, ValueToText(oPair.Value.Value))
                    Next
                End Using
            Next
        End Sub

        ''' <summary>Reads back the values that SaveToRegistry wrote; options not found keep
        ''' their values.</summary>
        Public Sub LoadFromRegistry(ByVal ProgramName As String)
            For Each oKind As KeyValuePair(Of String, OptionKind) In m_oKinds
                Using oKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryPath(ProgramName, oKind.Key))
                    If oKey Is Nothing Then Continue For
                    For Each sName As String In oKey.GetValueNames()
                        Dim oValue As Object = Nothing
                        If TextToValue(TryCast(oKey.GetValue(sName), String), oKind.Value.Empty, oValue) Then
                            SetValue(oKind.Key, sName, oValue)
                        End If
                    Next
                End Using
            Next
        End Sub

        Private Shared Function RegistryPath(ByVal ProgramName As String, ByVal Kind As String) As String
            Return "Software\" & ProgramName & "\Options\" & Kind
        End Function

        ''' <summary>Times as "c" text, colours as their ARGB number, enums and keys as numbers.</summary>
        Private Shared Function ValueToText(ByVal Value As Object) As String
            If TypeOf Value Is TimeSpan Then Return CType(Value, TimeSpan).ToString("c")
            If TypeOf Value Is Color Then Return CType(Value, Color).ToArgb().ToString()
            If TypeOf Value Is [Enum] Then Return Convert.ToInt64(Value).ToString()
            Return CStr(Value)
        End Function

        ''' <summary>Reads text written by ValueToText as the type of Empty; False when it does not
        ''' parse.</summary>
        Private Shared Function TextToValue(ByVal Text As String, ByVal Empty As Object, ByRef Value As Object) As Boolean
            If Text Is Nothing Then Return False
            If TypeOf Empty Is String Then
                Value = Text
                Return True
            End If
            If TypeOf Empty Is TimeSpan Then
                Dim tsValue As TimeSpan
                If Not TimeSpan.TryParseExact(Text, "c", Globalization.CultureInfo.InvariantCulture, tsValue) Then Return False
                Value = tsValue
                Return True
            End If
            Dim lValue As Long
            If Not Long.TryParse(Text, lValue) Then Return False
            If TypeOf Empty Is Color Then
                Value = System.Drawing.Color.FromArgb(CInt(lValue))
            Else
                Value = [Enum].ToObject(Empty.GetType(), lValue)
            End If
            Return True
        End Function
    End Class
End Namespace
