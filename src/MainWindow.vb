' The form keeps one current colour and shows it three ways: as RGB, CMY and HSV values in nine
' spin boxes, and as three drawings. When a box in one group passes validation, that group's
' handler builds a Color from its three values through ColorModelConverter and passes it to
' DisplayColor. DisplayColor rewrites all nine boxes, stores the colour in currentColor and
' repaints the three picture boxes. The paint handlers read only currentColor, so they must run
' after it is set. The RGB and CMY drawings overlap three one-channel circles placed by
' MeasureThreeCircle and combine them pixel by pixel, and the HSV drawing paints a hue ring around
' a saturation/value square.
Imports Selraren.Applications.ColorModelPreview.ColorModel

Public Class MainWindow
	''' <summary>
	''' Colour that all three drawings show; only DisplayColor changes it after construction.
	''' </summary>
	Private currentColor As Color = Color.Black

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

	Protected Overrides Sub OnLoad(ByVal e As EventArgs)
		' Runs before the base call, so ranges and handlers are in place before the Load event
		' raised by MyBase.OnLoad reaches any listener.
		Initialize()
		MyBase.OnLoad(e)
	End Sub

	Private Sub Initialize()
		Dim numericUpDowns As NumericUpDown() = { _
			Me.numericUpDownRgbR, _
			Me.numericUpDownRgbG, _
			Me.numericUpDownRgbB, _
			Me.numericUpDownCmyC, _
			Me.numericUpDownCmyM, _
			Me.numericUpDownCmyY, _
			Me.numericUpDownHsvH, _
			Me.numericUpDownHsvS, _
			Me.numericUpDownHsvV _
		}

		' set max/min/limit
		For Each numud As NumericUpDown In numericUpDowns
			' Hue gets the same 0–255 range as the other components, a 256-step circle, and this
			' bound lets the Validated handlers convert values with Convert.ToByte without
			' overflow.
			numud.Maximum = 255
			numud.Minimum = 0
			numud.Value = 0
		Next

		' set event handlers
		For Each numud As NumericUpDown In New NumericUpDown() {Me.numericUpDownRgbR, Me.numericUpDownRgbG, Me.numericUpDownRgbB}
			' Validated is raised only after the box loses focus and validates, so the colour
			' changes when focus moves, not on each arrow click.
			AddHandler numud.Validated, AddressOf Me.NumericUpDownRgb_Validated
		Next

		For Each numud As NumericUpDown In New NumericUpDown() {Me.numericUpDownCmyC, Me.numericUpDownCmyM, Me.numericUpDownCmyY}
			AddHandler numud.Validated, AddressOf Me.NumericUpDownCmy_Validated
		Next

		For Each numud As NumericUpDown In New NumericUpDown() {Me.numericUpDownHsvH, Me.numericUpDownHsvS, Me.numericUpDownHsvV}
			AddHandler numud.Validated, AddressOf Me.NumericUpDownHsv_Validated
		Next

		AddHandler Me.pictureBoxRgb.Paint, AddressOf Me.pictureBoxRgb_Paint
		AddHandler Me.pictureBoxCmy.Paint, AddressOf Me.pictureBoxCmy_Paint
		AddHandler Me.pictureBoxHsv.Paint, AddressOf Me.pictureBoxHsv_Paint
	End Sub

	''' <summary>
	''' Assigning Value in code raises ValueChanged, not Validated, so filling the boxes here does
	''' not re-enter the handlers. A component outside a box's 0–255 range would make the Value
	''' setter throw.
	''' </summary>
	Private Sub DisplayColor(ByVal newColor As Color)
		Dim rgbNewColor As Rgb = ColorModelConverter.ToRgb(newColor)

		Me.numericUpDownRgbR.Value = rgbNewColor.R
		Me.numericUpDownRgbG.Value = rgbNewColor.G
		Me.numericUpDownRgbB.Value = rgbNewColor.B

		Dim cmyNewColor As Cmy = ColorModelConverter.ToCmy(newColor)

		Me.numericUpDownCmyC.Value = cmyNewColor.C
		Me.numericUpDownCmyM.Value = cmyNewColor.M
		Me.numericUpDownCmyY.Value = cmyNewColor.Y

		Dim hsvNewColor As Hsv = ColorModelConverter.ToHsv(newColor)

		Me.numericUpDownHsvH.Value = hsvNewColor.H
		Me.numericUpDownHsvS.Value = hsvNewColor.S
		Me.numericUpDownHsvV.Value = hsvNewColor.V

		' Must be stored before the Refresh calls below, because each paint handler rebuilds its
		' picture from this field.
		Me.currentColor = newColor

		Me.pictureBoxRgb.Refresh()
		Me.pictureBoxCmy.Refresh()
		Me.pictureBoxHsv.Refresh()
	End Sub

	Private Sub pictureBoxRgb_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
		Dim requestedControl As Control = DirectCast(sender, Control)

		Dim circleRadius As Integer
		Dim circle1Center As Point, circle2Center As Point, circle3Center As Point

		' Fills the radius and the three centres through ByRef, sized to this control.
		MeasureThreeCircle(requestedControl, circleRadius, circle1Center, circle2Center, circle3Center)

		Dim circleD As Integer = circleRadius * 2

		Dim rgbNewColor As Rgb = ColorModelConverter.ToRgb(Me.currentColor)

		Dim bitmaps As Bitmap() = {Nothing, Nothing, Nothing}
		' Each circle carries one channel, e.g. RGB (200,100,50) gives (200,0,0), (0,100,0) and
		' (0,0,50). Where all three overlap, the additive blend gives back (200,100,50).
		Dim colors As Color() = { _
		    Color.FromArgb(rgbNewColor.R, 0, 0), _
		    Color.FromArgb(0, rgbNewColor.G, 0), _
		    Color.FromArgb(0, 0, rgbNewColor.B) _
		}
		Dim centers As Point() = {circle1Center, circle2Center, circle3Center}

		Try
			For i As Integer = 0 To bitmaps.Length - 1
				' Sized to the control so all three bitmaps match, which the blend functions need,
				' since they take the rectangle from their first argument.
				bitmaps(i) = New Bitmap(requestedControl.Width, requestedControl.Height, Imaging.PixelFormat.Format32bppArgb)

				Using g As Graphics = Graphics.FromImage(bitmaps(i))
					' Black is zero in every channel, so areas outside a circle add nothing in the
					' blend.
					g.Clear(Color.Black)

					Using brush As New SolidBrush(colors(i))
						g.FillEllipse(brush, New Rectangle(centers(i).X - circleRadius, centers(i).Y - circleRadius, circleD, circleD))
					End Using
				End Using
			Next

			' blend additive
			Using bmp1 As Bitmap = BlendAdditive(bitmaps(0), bitmaps(1))
				' Each blend returns a new bitmap that the caller owns, so both intermediate
				' results are disposed by these Using blocks.
				Using bmp2 As Bitmap = BlendAdditive(bmp1, bitmaps(2))
					e.Graphics.DrawImageUnscaled(bmp2, 0, 0)
				End Using
			End Using
		Finally
			' Runs even if creating a later bitmap throws; entries never created are still Nothing
			' and are skipped.
			For i As Integer = 0 To bitmaps.Length - 1
				If bitmaps(i) IsNot Nothing Then
					bitmaps(i).Dispose()
				End If
			Next
		End Try
	End Sub

	Private Sub pictureBoxCmy_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
		Dim requestedControl As Control = DirectCast(sender, Control)

		Dim circleRadius As Integer
		Dim circle1Center As Point, circle2Center As Point, circle3Center As Point

		MeasureThreeCircle(requestedControl, circleRadius, circle1Center, circle2Center, circle3Center)

		Dim circleD As Integer = circleRadius * 2

		Dim cmyNewColor As Cmy = ColorModelConverter.ToCmy(Me.currentColor)

		Dim bitmaps As Bitmap() = {Nothing, Nothing, Nothing}
		' C, M and Y go into the red, green and blue slots and are then taken away from white.
		' Example: C=200 in the red slot leaves red 255-200=55 inside the cyan circle.
		Dim colors As Color() = { _
		    Color.FromArgb(cmyNewColor.C, 0, 0), _
		    Color.FromArgb(0, cmyNewColor.M, 0), _
		    Color.FromArgb(0, 0, cmyNewColor.Y) _
		}
		Dim centers As Point() = {circle1Center, circle2Center, circle3Center}

		Try
			For i As Integer = 0 To bitmaps.Length - 1
				bitmaps(i) = New Bitmap(requestedControl.Width, requestedControl.Height, Imaging.PixelFormat.Format32bppArgb)

				Using g As Graphics = Graphics.FromImage(bitmaps(i))
					g.Clear(Color.Black)

					Using brush As New SolidBrush(colors(i))
						g.FillEllipse(brush, New Rectangle(centers(i).X - circleRadius, centers(i).Y - circleRadius, circleD, circleD))
					End Using
				End Using
			Next

			' blend subtractive
			Using bmpWhite As New Bitmap(requestedControl.Width, requestedControl.Height)
				' White is the start for subtraction. Outside every circle black (zero) is
				' subtracted, so the background stays white.
				Using g As Graphics = Graphics.FromImage(bmpWhite)
					g.Clear(Color.White)
				End Using

				' Each step subtracts a different channel, so every channel of the white start is
				' reduced at most once and never goes below zero.
				Using bmp1 As Bitmap = BlendSubtractive(bmpWhite, bitmaps(0))
					Using bmp2 As Bitmap = BlendSubtractive(bmp1, bitmaps(1))
						Using bmp3 As Bitmap = BlendSubtractive(bmp2, bitmaps(2))
							e.Graphics.DrawImageUnscaled(bmp3, 0, 0)
						End Using
					End Using
				End Using
			End Using
		Finally
			For i As Integer = 0 To bitmaps.Length - 1
				If bitmaps(i) IsNot Nothing Then
					bitmaps(i).Dispose()
				End If
			Next
		End Try
	End Sub

	''' <summary>
	''' Sets three equal circles in a triangle around the middle of the control, each wholly
	''' inside it; their centres lie a third of the way out, so all three overlap the middle.
	''' </summary>
	Private Sub MeasureThreeCircle(ByVal requestedControl As Control, ByRef circleRadius As Integer, ByRef circle1Center As Point, ByRef circle2Center As Point, ByRef circle3Center As Point)
		' Example with a 300x200 control: centre (150,100), smaller half 100, distance 33, radius
		' 67. Centres are (150,67), (122,116) and (178,116).
		Dim centerX As Integer = requestedControl.Width \ 2
		Dim centerY As Integer = requestedControl.Height \ 2
		Dim distance As Integer = Math.Min(centerX, centerY) \ 3

		' Centre offset plus radius equals the smaller half-size, so a circle pushed out along an
		' axis just touches the control's edge.
		circleRadius = Math.Min(centerX, centerY) - distance
		' top, bottom left, bottom right (cos 30 = 0.866)
		circle1Center = New Point(centerX, centerY - distance)
		' distance*866\1000 is evaluated as (distance*866)\1000, e.g. 33*866=28578, and 28578\1000
		' = 28.
		circle2Center = New Point(centerX - distance * 866 \ 1000, centerY + distance \ 2)
		circle3Center = New Point(centerX + distance * 866 \ 1000, centerY + distance \ 2)
	End Sub

	''' <summary>
	''' Adds the low 24 bits of each pair of ARGB pixels as one integer and forces alpha to 255. The
	''' result matches per-channel addition only while each channel sum stays within 255, which the
	''' RGB painter meets because its inputs use different channels. y must be at least as large as
	''' x.
	''' </summary>
	Private Function BlendAdditive(ByVal x As Bitmap, ByVal y As Bitmap) As Bitmap
		Dim destBitmap As Bitmap = Nothing
		Dim destData As Imaging.BitmapData = Nothing
		Dim bitmapData1 As Imaging.BitmapData = Nothing
		Dim bitmapData2 As Imaging.BitmapData = Nothing

		Try
			Dim rect As Rectangle = New Rectangle(0, 0, x.Width, x.Height)
			destBitmap = New Bitmap(rect.Width, rect.Height, Imaging.PixelFormat.Format32bppArgb)

			bitmapData1 = x.LockBits(rect, Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
			bitmapData2 = y.LockBits(rect, Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
			destData = destBitmap.LockBits(rect, Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb)

			For py As Integer = 0 To rect.Height - 1
				' Each row starts at Scan0 plus Stride times the row index, because rows can be
				' padded. ToInt64 keeps the address whole on 64-bit processes.
				Dim p1 As IntPtr = New IntPtr(bitmapData1.Scan0.ToInt64 + bitmapData1.Stride * py)
				Dim p2 As IntPtr = New IntPtr(bitmapData2.Scan0.ToInt64 + bitmapData2.Stride * py)
				Dim destP As IntPtr = New IntPtr(destData.Scan0.ToInt64 + destData.Stride * py)

				Dim offset As Integer = 0
				For px As Integer = 0 To rect.Width - 1
					Dim ret1 As Integer = System.Runtime.InteropServices.Marshal.ReadInt32(p1, offset)
					Dim ret2 As Integer = System.Runtime.InteropServices.Marshal.ReadInt32(p2, offset)

					' Example: FFC80000 and FF006400 give C80000 + 006400 = C86400, and alpha
					' makes it FFC86400.
					System.Runtime.InteropServices.Marshal.WriteInt32(destP, offset, &HFF000000 Or ((ret1 And &HFFFFFF) + (ret2 And &HFFFFFF)))

					' Four bytes per pixel in Format32bppArgb.
					offset += 4
				Next
			Next
		Finally
			' Each bitmap is unlocked only if its lock succeeded, even when the loop throws.
			If bitmapData1 IsNot Nothing Then x.UnlockBits(bitmapData1)
			If bitmapData2 IsNot Nothing Then y.UnlockBits(bitmapData2)
			If destData IsNot Nothing Then destBitmap.UnlockBits(destData)
		End Try

		Return destBitmap
	End Function

	''' <summary>
	''' Subtracts y's low 24 bits from x's as one integer and forces alpha to 255. This matches
	''' per-channel subtraction only while no channel of y exceeds the same channel of x.
	''' </summary>
	Private Function BlendSubtractive(ByVal x As Bitmap, ByVal y As Bitmap) As Bitmap
		Dim destBitmap As Bitmap = Nothing
		Dim destData As Imaging.BitmapData = Nothing
		Dim bitmapData1 As Imaging.BitmapData = Nothing
		Dim bitmapData2 As Imaging.BitmapData = Nothing

		Try
			Dim rect As Rectangle = New Rectangle(0, 0, x.Width, x.Height)
			destBitmap = New Bitmap(rect.Width, rect.Height, Imaging.PixelFormat.Format32bppArgb)

			bitmapData1 = x.LockBits(rect, Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
			bitmapData2 = y.LockBits(rect, Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
			destData = destBitmap.LockBits(rect, Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb)

			For py As Integer = 0 To rect.Height - 1
				Dim p1 As IntPtr = New IntPtr(bitmapData1.Scan0.ToInt64 + bitmapData1.Stride * py)
				Dim p2 As IntPtr = New IntPtr(bitmapData2.Scan0.ToInt64 + bitmapData2.Stride * py)
				Dim destP As IntPtr = New IntPtr(destData.Scan0.ToInt64 + destData.Stride * py)

				Dim offset As Integer = 0
				For px As Integer = 0 To rect.Width - 1
					Dim ret1 As Integer = System.Runtime.InteropServices.Marshal.ReadInt32(p1, offset)
					Dim ret2 As Integer = System.Runtime.InteropServices.Marshal.ReadInt32(p2, offset)

					' Example: FFFFFF - C80000 = 37FFFF, so red drops to 55 and green and blue
					' stay 255.
					System.Runtime.InteropServices.Marshal.WriteInt32(destP, offset, &HFF000000 Or ((ret1 And &HFFFFFF) - (ret2 And &HFFFFFF)))

					offset += 4
				Next
			Next
		Finally
			If bitmapData1 IsNot Nothing Then x.UnlockBits(bitmapData1)
			If bitmapData2 IsNot Nothing Then y.UnlockBits(bitmapData2)
			If destData IsNot Nothing Then destBitmap.UnlockBits(destData)
		End Try

		Return destBitmap
	End Function

	''' <summary>
	''' The first pass paints every pixel: ring pixels get full-strength hues, the current hue is
	''' drawn black, and all others are white. The second pass overwrites a square inside the ring,
	''' with saturation rising left to right and value falling top to bottom, all at the current
	''' hue.
	''' </summary>
	Private Sub pictureBoxHsv_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
		Dim requestedControl As Control = DirectCast(sender, Control)

		Dim centerX As Integer = requestedControl.Width \ 2
		Dim centerY As Integer = requestedControl.Height \ 2

		Dim hsvNewColor As Hsv = ColorModelConverter.ToHsv(Me.currentColor)

		' Example with a 300x200 control: inner 80, outer 100, squareR 80*707\1000 = 56, so the
		' square is (94,44) to (206,156). 707/1000 is about 1/√2, so the square's corners touch
		' the inner circle.
		Dim innerRadius As Integer = Math.Min(centerX, centerY) * 8 \ 10
		Dim outerRadius As Integer = Math.Min(centerX, centerY)
		' square radius to inne circle
		Dim squareR As Integer = innerRadius * 707 \ 1000
		Dim disp_rect As Rectangle = New Rectangle( _
			centerX - squareR, centerY - squareR, _
			squareR * 2, squareR * 2 _
		)

		e.Graphics.Clear(Color.White) ' set background

		Using bmp As Bitmap = New Bitmap(requestedControl.Width, requestedControl.Height, Imaging.PixelFormat.Format32bppArgb)
			Dim destData As Imaging.BitmapData = Nothing

			Try
				' エレガントなソースではないけどー
				destData = bmp.LockBits( _
					New Rectangle(0, 0, bmp.Width, bmp.Height), _
					Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb _
				)
				' draw 'Hue wheel'
				For sy As Integer = 0 To bmp.Height - 1
					Dim destPtr As IntPtr = New IntPtr(destData.Scan0.ToInt64 + destData.Stride * sy)

					Dim offset As Integer = 0
					For sx As Integer = 0 To bmp.Width - 1
						' distance from center
						Dim r As Integer = CInt(Math.Pow(Math.Pow((sx - centerX), 2) + Math.Pow((sy - centerY), 2), 0.5))
						If (innerRadius <= r) AndAlso (r <= outerRadius) Then
							' specified Hue
							Dim hue As Byte = CByte(CInt(Math.Atan2((sy - centerY), (sx - centerX)) * 256 / (Math.PI * 2) + 320) Mod 256)

							' The hue comes from the angle: Atan2 gives -π..π, scaled to -128..128
							' steps, shifted by 320 and reduced Mod 256. The pixel right of centre
							' gets hue 64, and one below gets (64+320) Mod 256 = 128. Screen y
							' grows downward, so hue rises clockwise. Only pixels whose rounded
							' hue equals the current one form the black line.
							If hue = hsvNewColor.H Then
								' specified Hue line
								' Black
								System.Runtime.InteropServices.Marshal.WriteInt32(destPtr, offset, &HFF000000)
							Else
								' FULL Saturation, Value

								' RGB is depend on Hue
								Dim hsvColor As Hsv = New Hsv(hue, Byte.MaxValue, Byte.MaxValue)
								' Full saturation and value, so the ring shows each hue at its
								' strongest.
								Dim rgbColor As Rgb = ColorModelConverter.ToRgb(hsvColor)

								' Packs the colour as ARGB with alpha 255: red in bits 16–23,
								' green in 8–15, blue in 0–7.
								System.Runtime.InteropServices.Marshal.WriteInt32(destPtr, offset, &HFF000000 Or (CInt(rgbColor.R) << 16) Or (CInt(rgbColor.G) << 8) Or rgbColor.B)
							End If
						Else
							System.Runtime.InteropServices.Marshal.WriteInt32(destPtr, offset, &HFFFFFFFF) ' background
						End If

						offset += 4
					Next
				Next

				' This pass runs after the ring, so the square replaces the white hole inside it.
				For sy As Integer = 0 To disp_rect.Height - 1
					Dim destPtr As IntPtr = New IntPtr(destData.Scan0.ToInt64 + destData.Stride * (sy + disp_rect.Top))
					Dim offset As Integer = 4 * disp_rect.Left

					' Top row is brightest. Example with height 112: row 0 gives 255, and row 111
					' gives 255*1\112 = 2.
					Dim value As Byte = CByte((255 * (disp_rect.Height - sy)) \ disp_rect.Height)

					For sx As Integer = 0 To disp_rect.Width - 1
						' Example with width 112: column 0 gives saturation 0, and column 111
						' gives 255*111\112 = 252.
						Dim saturation As Byte = CByte(255 * sx \ disp_rect.Width)
						Dim rgbColor As Rgb
						' Pixels where both saturation and value are within 7 of the current ones
						' (squared difference under 64) form the marker. It is drawn in the hue
						' 128 steps away, opposite on the wheel, so it stands out.
						If (CInt(saturation) - hsvNewColor.S) ^ 2 < 64 AndAlso (CInt(value) - hsvNewColor.V) ^ 2 < 64 Then
							' crosswire
							Dim hsvColor As Hsv = New Hsv(CByte((hsvNewColor.H + 128) Mod 256), Byte.MaxValue, Byte.MaxValue)
							rgbColor = ColorModelConverter.ToRgb(hsvColor)
						Else
							Dim hsvColor As Hsv = New Hsv(hsvNewColor.H, saturation, value)
							rgbColor = ColorModelConverter.ToRgb(hsvColor)
						End If

						System.Runtime.InteropServices.Marshal.WriteInt32(destPtr, offset, &HFF000000 Or (CInt(rgbColor.R) << 16) Or (CInt(rgbColor.G) << 8) Or rgbColor.B)

						offset += 4
					Next
				Next
			Finally
				If destData IsNot Nothing Then bmp.UnlockBits(destData)
			End Try

			e.Graphics.DrawImageUnscaled(bmp, 0, 0)
		End Using
	End Sub

	''' <summary>
	''' Reads all three RGB boxes, whichever one raised the event. DisplayColor then recomputes the
	''' CMY and HSV boxes from the result.
	''' </summary>
	Private Sub NumericUpDownRgb_Validated(ByVal sender As Object, ByVal e As EventArgs)
		Me.DisplayColor( _
			ColorModelConverter.ToColor( _
				New Rgb( _
					Convert.ToByte(Me.numericUpDownRgbR.Value), _
					Convert.ToByte(Me.numericUpDownRgbG.Value), _
					Convert.ToByte(Me.numericUpDownRgbB.Value) _
				) _
			) _
		)
	End Sub

	''' <summary>
	''' Same flow as the RGB handler, but starting from the three CMY boxes.
	''' </summary>
	Private Sub NumericUpDownCmy_Validated(ByVal sender As Object, ByVal e As EventArgs)
		Me.DisplayColor( _
			ColorModelConverter.ToColor( _
				New Cmy( _
					Convert.ToByte(Me.numericUpDownCmyC.Value), _
					Convert.ToByte(Me.numericUpDownCmyM.Value), _
					Convert.ToByte(Me.numericUpDownCmyY.Value) _
				) _
			) _
		)
	End Sub

	''' <summary>
	''' Same flow, starting from the three HSV boxes. The hue box's 0–255 value is the same 256-step
	''' scale the ring uses.
	''' </summary>
	Private Sub NumericUpDownHsv_Validated(ByVal sender As Object, ByVal e As EventArgs)
		Me.DisplayColor( _
			ColorModelConverter.ToColor( _
				New Hsv( _
					Convert.ToByte(Me.numericUpDownHsvH.Value), _
					Convert.ToByte(Me.numericUpDownHsvS.Value), _
					Convert.ToByte(Me.numericUpDownHsvV.Value) _
				) _
			) _
		)
	End Sub
End Class
