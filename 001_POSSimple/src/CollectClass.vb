''' <summary>
''' Plain data holder with one public String and one public Integer field, no behavior.
''' </summary>
Public Class CollectClass
    Public Fv As String
    Public Piece As Integer

End Class
