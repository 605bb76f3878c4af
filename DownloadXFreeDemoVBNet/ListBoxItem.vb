''' <summary>
''' An entry of the column and proxy lists: the id that the control takes, and the text that the
''' list shows.
''' </summary>
Public Class ListBoxItem
  Private ReadOnly m_Id As Integer
  Private ReadOnly m_Text As String

  Public Sub New(ByVal id As Integer, ByVal text As String)
    m_Id = id
    m_Text = text
  End Sub

  Public ReadOnly Property Id() As Integer
    Get
      Return m_Id
    End Get
  End Property

  Public Overrides Function ToString() As String
    Return m_Text
  End Function
End Class
