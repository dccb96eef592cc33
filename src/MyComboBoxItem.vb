''' <summary>
''' Pairs a Byte id with a display name; ToString returns just the name, which list controls show,
''' while Id stays readable for the selected item.
''' </summary>
Public Class MyComboBoxItem
    Private m_id As Byte = 0
    Private m_name As String = ""

    Public Sub New(ByVal id As Byte, ByVal name As String)
        m_id = id
        m_name = name
    End Sub

    Public ReadOnly Property Id() As Byte
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return m_name
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return m_name
    End Function

End Class
