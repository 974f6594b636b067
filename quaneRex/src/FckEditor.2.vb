''' <summary>
''' An empty friend class that declares no members, fields or behavior.
''' </summary>
Friend Class FckEditor

End Class
