' Stand-in for the maker's licence check (GALRARIX.Registration.RegMain). It holds no key and makes
' none: every feature is refused.
Namespace GALRARIX.Registration
    Public Class RegMain
        Public Enum FeatureStateReturn
            Enable
            Disable
        End Enum
        Public Sub New(ByVal ProgramName As String, ByVal ProgramCode As Long, ByVal Version As String, ByVal URL As String)
        End Sub
        ''' <summary>Always Disable: this stand-in has no licence key.</summary>
        Public Function FeatureEnable(ByVal FeatureCode As Long, ByVal FeatureName As String) As FeatureStateReturn
            Return FeatureStateReturn.Disable
        End Function
    End Class
End Namespace
