Imports Xunit
Imports Selraren.Applications.ColorModelPreview.ColorModel

Public Class ColorModelConverterTests
  <Fact>
  Public Sub ConvertsBetweenColorAndEachModel()
    Dim orange As Color = Color.FromArgb(255, 128, 0)

    Assert.Equal(New Rgb(255, 128, 0), ColorModelConverter.ToRgb(orange))
    Assert.Equal(New Cmy(0, 127, 255), ColorModelConverter.ToCmy(orange))
    Assert.Equal(New Hsv(21, 255, 255), ColorModelConverter.ToHsv(orange))
    Assert.Equal(orange, ColorModelConverter.ToColor(New Rgb(255, 128, 0)))
    Assert.Equal(Color.FromArgb(215, 255, 0), ColorModelConverter.ToColor(New Cmy(40, 0, 255)))
    Assert.Equal(Color.FromArgb(0, 255, 88), ColorModelConverter.ToColor(New Hsv(100, 255, 255)))
  End Sub

  ' One row for each branch of ToHsv: the sector picked by the order of R, G and B, grey, and
  ' a red-sector hue below 0 that wraps to 255.
  <Theory>
  <InlineData(215, 255, 0, 49, 255, 255)>
  <InlineData(0, 100, 200, 149, 255, 200)>
  <InlineData(0, 255, 88, 99, 255, 255)>
  <InlineData(200, 100, 50, 14, 191, 200)>
  <InlineData(100, 0, 200, 191, 255, 200)>
  <InlineData(255, 0, 10, 255, 255, 255)>
  <InlineData(77, 77, 77, 0, 0, 77)>
  Public Sub ToHsvPicksTheSectorOfTheLargestChannel(r As Byte, g As Byte, b As Byte, h As Byte, s As Byte, v As Byte)
    Assert.Equal(New Hsv(h, s, v), ColorModelConverter.ToHsv(New Rgb(r, g, b)))
  End Sub

  ' One row for each sixth of the hue circle, and zero saturation, which ignores the hue.
  <Theory>
  <InlineData(21, 255, 255, 255, 126, 0)>
  <InlineData(50, 255, 255, 211, 255, 0)>
  <InlineData(100, 128, 200, 99, 200, 134)>
  <InlineData(150, 255, 255, 0, 123, 255)>
  <InlineData(200, 255, 255, 176, 0, 255)>
  <InlineData(250, 255, 255, 255, 0, 35)>
  <InlineData(123, 0, 90, 90, 90, 90)>
  Public Sub ToRgbFillsTheSectorOfTheHue(h As Byte, s As Byte, v As Byte, r As Byte, g As Byte, b As Byte)
    Assert.Equal(New Rgb(r, g, b), ColorModelConverter.ToRgb(New Hsv(h, s, v)))
  End Sub

  <Fact>
  Public Sub CmyIsTheInverseOfRgb()
    For value As Integer = 0 To 255
      Dim rgb As New Rgb(value, 0, 255)

      Assert.Equal(New Cmy(255 - value, 255, 0), ColorModelConverter.ToCmy(rgb))
      Assert.Equal(rgb, ColorModelConverter.ToRgb(ColorModelConverter.ToCmy(rgb)))
    Next
  End Sub
End Class
