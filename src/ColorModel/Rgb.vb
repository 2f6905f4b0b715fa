' Holds red, green and blue bytes. The converter routes every conversion between the other color
' models through this structure.
Namespace ColorModel 
  ''' <remarks>
  ''' RGBカラーモデル
  ''' </remarks>
  Public Structure Rgb
    Public R, G, B As Byte
    
    Public Sub New(ByVal r As Byte, ByVal g As Byte, ByVal b As Byte)
      Me.R = r
      Me.G = g
      Me.B = b
    End Sub
    
    Public Overrides Function ToString() As String
      Return String.Format("Rgb [R={0}, G={1}, B={2}]", Me.R, Me.G, Me.B)
    End Function
  End Structure
End Namespace
