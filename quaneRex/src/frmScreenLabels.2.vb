' Adds no members to frmScreenLabels, and its imports take effect only within this file.
Imports ExcelClient
Imports Telerik.WinControls
Public Class frmScreenLabels

End Class
