' Declares an empty options class in the TeamScoreboard namespace.
Namespace TeamScoreboard
Friend Class ScoreboardOptions

End Class
End Namespace
