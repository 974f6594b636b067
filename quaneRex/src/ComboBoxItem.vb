''' <summary>
''' Holds one combo box entry: display text plus a Long value parsed from text at construction.
''' </summary>
Public Class ComboBoxItem
    Private m_display As String

    Dim m_value As Long

    Public Sub New(ByVal display As String, ByVal value As String)
        m_display = display
        ' CLng rounds fractions to even, so "2.5" gives 2; non-numeric text throws.
        m_value = CLng(value)
    End Sub

    Public Property Display() As String
        Get
            Return m_display
        End Get

        Set(ByVal value As String)
            m_display = value
        End Set
    End Property

    Public Property Value() As Long
        Get
            Return m_value
        End Get

        Set(ByVal value As Long)
            m_value = value
        End Set
    End Property


End Class
