Imports Xunit

Public Class MainWindowTests
	Implements IDisposable

	Private ReadOnly window As New MainWindow()

	Public Sub New()
		window.Show()
		Application.DoEvents()
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		window.Dispose()
	End Sub

	Private Function Field(ByVal name As String) As NumericUpDown
		Return DirectCast(window.Controls.Find("numericUpDown" & name, True)(0), NumericUpDown)
	End Function

	' Types into the field's text box a key at a time and moves the focus on, as a user does,
	' so that Validated fires.
	Private Sub Type(ByVal name As String, ByVal text As String)
		Dim numud As NumericUpDown = Field(name)
		numud.Focus()
		For i As Integer = 1 To text.Length
			numud.Controls.OfType(Of TextBox)().First().Text = text.Substring(0, i)
		Next
		window.SelectNextControl(numud, True, True, True, True)
	End Sub

	' The fields of a panel are named by its letters: panel "Rgb" holds RgbR, RgbG and RgbB.
	Private Sub AssertFields(ByVal panel As String, ByVal a As Integer, ByVal b As Integer, ByVal c As Integer)
		Assert.Equal(New Decimal() {a, b, c}, (From letter In panel.ToUpper() Select Field(panel & letter).Value).ToArray())
	End Sub

	Private Function Picture(ByVal name As String) As Bitmap
		Dim box As Control = window.Controls.Find("pictureBox" & name, True)(0)
		Dim bmp As New Bitmap(box.Width, box.Height)
		box.DrawToBitmap(bmp, New Rectangle(0, 0, box.Width, box.Height))
		Return bmp
	End Function

	Private Function Middle(ByVal name As String) As Integer
		Using bmp As Bitmap = Picture(name)
			Return bmp.GetPixel(bmp.Width \ 2, bmp.Height \ 2).ToArgb() And &HFFFFFF
		End Using
	End Function

	' Whether the hue ring is black near the middle of the ring at hue h (0 at the top, turning
	' clockwise through 256 steps).
	Private Function HueLineAt(ByVal h As Integer) As Boolean
		Using bmp As Bitmap = Picture("Hsv")
			Dim radius As Double = Math.Min(bmp.Width, bmp.Height) * 0.45
			Dim angle As Double = (h - 64) * Math.PI * 2 / 256
			Dim x As Integer = bmp.Width \ 2 + CInt(radius * Math.Cos(angle))
			Dim y As Integer = bmp.Height \ 2 + CInt(radius * Math.Sin(angle))
			Return (From dx In {-1, 0, 1} From dy In {-1, 0, 1} Where (bmp.GetPixel(x + dx, y + dy).ToArgb() And &HFFFFFF) = 0).Any()
		End Using
	End Function

	<Fact>
	Public Sub StartsWithThreePanelsPaintedForBlack()
		Assert.Equal("ColorModelPreview", window.Text)
		For Each panel As String In New String() {"Rgb", "Cmy", "Hsv"}
			Assert.Equal(panel.ToUpper(), window.Controls.Find("groupBox" & panel, True)(0).Text)
			AssertFields(panel, 0, 0, 0)
		Next

		Assert.Equal(0, Middle("Rgb"))
		Assert.Equal(0, Middle("Cmy"))
		Using bmp As Bitmap = Picture("Cmy")
			Assert.Equal(&HFFFFFF, bmp.GetPixel(0, 0).ToArgb() And &HFFFFFF)
		End Using
		Assert.True(HueLineAt(0))
		Assert.False(HueLineAt(99))
	End Sub

	<Fact>
	Public Sub RgbFillsCmyAndHsvAndHoldsTheRange()
		Type("RgbR", "300")
		Type("RgbG", "128")
		Type("RgbB", "0")

		AssertFields("Rgb", 255, 128, 0)
		AssertFields("Cmy", 0, 127, 255)
		AssertFields("Hsv", 21, 255, 255)
		Assert.Equal(&HFF8000, Middle("Rgb"))
		Assert.Equal(&HFF8000, Middle("Cmy"))
	End Sub

	<Fact>
	Public Sub CmyFillsRgbAndHsv()
		Type("CmyC", "40")
		Type("CmyM", "0")
		Type("CmyY", "255")

		AssertFields("Rgb", 215, 255, 0)
		AssertFields("Hsv", 49, 255, 255)
	End Sub

	<Fact>
	Public Sub HsvFillsRgbAndCmyAndMovesTheHueLine()
		Type("HsvV", "255")
		Type("HsvS", "255")
		Type("HsvH", "100")

		AssertFields("Rgb", 0, 255, 88)
		AssertFields("Cmy", 255, 0, 167)
		AssertFields("Hsv", 99, 255, 255)
		Assert.True(HueLineAt(99))
		Assert.False(HueLineAt(0))

		' A picture that is not square turns the ring about its own middle.
		window.Controls.Find("pictureBoxHsv", True)(0).Size = New Size(120, 80)
		Assert.True(HueLineAt(99))
	End Sub
End Class
