' Stand-in for the maker's library (GALRARIX.Options): whatever holds a key that can be grabbed.
Namespace GALRARIX.Options
    Public Interface IKeyUser
        ''' <summary>The key held; setting Keys.None gives it up.</summary>
        Property KeyCode() As Keys
        ''' <summary>Shown in "Do you want to grab the key from ...?".</summary>
        Property KeyName() As String
    End Interface
End Namespace
