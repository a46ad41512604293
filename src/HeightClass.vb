''' <summary>
''' Holds one height measurement in inches with an ID and a date, and formats it as feet and inches
''' for display.
''' </summary>
Public Class HeightClass
  Private m_ID As Integer
  Private m_Height As Decimal
  Private m_Date As DateTime

  Public Sub New(ByVal id As Integer, ByVal height As Decimal, _
                 ByVal currdate As DateTime)
    m_ID = id
    m_Height = height
    m_Date = currdate
  End Sub

  Public Overrides Function ToString() As String
    Dim nFeet As Integer
    Dim nInches As Decimal
    Dim sResult As String = ""

    ' Example: 70 inches gives Floor(5.83) = 5 feet with 10 left, so the text is 5' 10". 72 gives
    ' 6' after the trailing space is trimmed. 0 gives an empty string.
    nFeet = Math.Floor(m_Height / 12)
    If (nFeet > 0) Then
      sResult = CStr(nFeet) & "' "
    End If

    ' Fractional inches are kept, so 65.5 yields 5' 5.5".
    nInches = m_Height - (nFeet * 12)
    If (nInches > 0) Then
      sResult = sResult & CStr(nInches) & """"
    End If

    Return sResult.Trim()
  End Function

  Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property

  Property Height() As Decimal
    Get
      Return m_Height
    End Get
    Set(ByVal Value As Decimal)
      m_Height = Value
    End Set
  End Property

  Property CurrentDate() As DateTime
    Get
      Return m_Date
    End Get
    Set(ByVal Value As DateTime)
      m_Date = Value
    End Set
  End Property

End Class
