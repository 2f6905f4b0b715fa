' Holds a color as cyan, magenta and yellow bytes (0 to 255). The converter produces it as the
' bitwise complement of an Rgb.
Namespace ColorModel 
  ''' <remarks>
  ''' CMYカラーモデル
  ''' </remarks>
  Public Structure Cmy
    Public C, M, Y As Byte
    
    Public Sub New(ByVal c As Byte, ByVal m As Byte, ByVal y As Byte)
      Me.C = c
      Me.M = m
      Me.Y = y
    End Sub
    
    Public Overrides Function ToString() As String
      Return String.Format("Cmy [C={0}, M={1}, Y={2}]", Me.C, Me.M, Me.Y)
    End Function
  End Structure
End Namespace
