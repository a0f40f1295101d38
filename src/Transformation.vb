''' <summary>
''' Holds a translation, a rotation axis with angle, and a scale, all as strings; the constructor
''' sets an identity transform: zero offset, zero angle about axis (0,1,0), scale 1.
''' </summary>
Public Class Transformation
  Public m_tX As String
  Public m_tY As String
  Public m_tZ As String
  Public m_rX As String
  Public m_rY As String
  Public m_rZ As String
  Public m_rAngle As String
  Public m_scale As String

  Public Sub New()
    m_tX = "0"
    m_tY = "0"
    m_tZ = "0"
    m_rX = "0"
    m_rY = "1"
    m_rZ = "0"
    m_rAngle = "0"
    m_scale = "1"
  End Sub

End Class
