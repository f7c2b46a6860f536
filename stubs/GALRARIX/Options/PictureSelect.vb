' Stand-in for the maker's library (GALRARIX.Options.PictureSelect): a caption, the picture file,
' Browse and Clear.
Namespace GALRARIX.Options
    Public Class PictureSelect
        Inherits FileSelect
        ''' <summary>Raised by Browse, Clear and by setting Picture in code.</summary>
        Public Event PictureChanged(ByRef sender As PictureSelect, ByVal NewPicture As String)

        Public Sub New()
            MyBase.New("Pictures (*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico;*.tif;*.tiff)|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico;*.tif;*.tiff|All files (*.*)|*.*")
            Me.Size = New Size(400, 25)
        End Sub

        Public Property Picture() As String
            Get
                Return Me.SelectedFile
            End Get
            Set(ByVal Value As String)
                Me.SelectedFile = Value
            End Set
        End Property

        Protected Overrides Sub OnFileChanged(ByVal NewFile As String)
            RaiseEvent PictureChanged(Me, NewFile)
        End Sub
    End Class
End Namespace
