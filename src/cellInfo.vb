''' <summary>
''' Holds a message string with a Boolean flag, both set by the constructor.
''' </summary>
Public Class cellInfo
    Public message As String
    Public newsGood As Boolean

    Public Sub New(ByVal m As String, ByVal n As Boolean)
        message = m
        newsGood = n
    End Sub
End Class
