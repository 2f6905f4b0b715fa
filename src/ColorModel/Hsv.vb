' Holds hue, saturation and value as bytes; the converter maps one full hue turn onto 0 to 255,
' not degrees.
Namespace ColorModel 
  ''' <remarks>
  ''' HSVカラーモデル
  ''' </remarks>
  Public Structure Hsv
    Public H, S, V As Byte
    
    Public Sub New(ByVal h As Byte, ByVal s As Byte, ByVal v As Byte)
      Me.H = h
      Me.S = s
      Me.V = v
    End Sub
    
    Public Overrides Function ToString() As String
      Return String.Format("Hsv [H={0}, S={1}, V={2}]", Me.H, Me.S, Me.V)
    End Function
  End Structure
End Namespace
