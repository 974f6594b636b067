''' <summary>
''' Holds no behaviour; its designer part only sets size, colour and title.
''' </summary>
Public Class frmScreenLabels

End Class
