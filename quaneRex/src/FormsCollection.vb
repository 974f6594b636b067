Public Class FormsCollection
    ''' <summary>
    ''' The field is Shared, so all code in the application uses one list.
    ''' </summary>
    Public Shared Forms As New ArrayList
End Class
