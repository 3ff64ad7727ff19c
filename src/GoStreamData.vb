''' <summary>
''' Plain record of an id, a type and a list of integer values.
''' </summary>
Public Class GoStreamData
    Public Property id As String
    Public Property type As String
    Public Property value As List(Of Integer)
End Class
