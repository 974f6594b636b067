''' <summary>
''' Declares frmCommon; this declaration adds no members, fields or behavior.
''' </summary>
Public Class frmCommon


End Class
