' Converts colors among System.Drawing.Color and the byte-based Rgb, Hsv and Cmy structures, using
' integer arithmetic only. Rgb is the hub: the direct formulas are Color↔Rgb, Rgb↔Cmy and Rgb↔Hsv,
' and the other overloads chain through ToRgb. Hue lies on a 0–255 wheel split into six sectors of
' about 43 steps. Alpha is dropped when reading a Color and set opaque when building one.
Imports Color = System.Drawing.Color

Namespace ColorModel 
  ''' <remarks>
  ''' カラーモデルを変換する
  ''' </remarks>
  Public Class ColorModelConverter
    
    '************************************************************************************************************
    
    '--- System.Drawing.Color
    
    ''' <exception cref="System.Exception">変換に失敗した</exception>
    Public Shared Function ToColor(ByVal rgb as Rgb) As Color
      ' FromArgb with three components gives a fully opaque color, so an alpha dropped by
      ' ToRgb(Color) is not restored.
      Return Color.FromArgb(rgb.R, rgb.G, rgb.B)
    End Function
    
    ''' <exception cref="System.Exception">変換に失敗した</exception>
    Public Shared Function ToColor(ByVal hsv as Hsv) As Color
      Return ToColor(ToRgb(hsv))
    End Function
    
    ''' <exception cref="System.Exception">変換に失敗した</exception>
    Public Shared Function ToColor(ByVal cmy as Cmy) As Color
      Return ToColor(ToRgb(cmy))
    End Function
    
    
    
    '--- Rgb
    
    ''' <summary>
    ''' System.Drawing.ColorからRgbカラーモデルへの変換
    ''' </summary>
    ''' <param name="color">変換元の色</param>
    ''' <returns>変換後の色, <paramref name="color"/>と<b>常に等価</b></returns>
    Public Shared Function ToRgb(ByVal color as Color) As Rgb
      Return New Rgb(color.R, color.G, color.B)
    End Function
    
    ''' <exception cref="System.Exception">変換後の色がRgbカラーモデルとして無効</exception>
    ''' <remarks>
    ''' HsvカラーモデルからRgbカラーモデルへの変換<para/>
    ''' リニアに変換を行う
    ''' </remarks>
    Public Shared Function ToRgb(ByVal hsv as Hsv) As Rgb
      Dim h as Integer = hsv.H
      Dim s as Integer = hsv.S
      Dim v as Integer = hsv.V
      Dim i as Integer
      Dim f as Integer
      Dim p as Byte
      Dim q as Byte
      
      ' Zero saturation means gray, so every channel equals v and hue is ignored.
      If (s = 0) Then
        Return New Rgb(v, v, v)
      End If
      
      ' The sector index runs from 0 to 5; h=255 gives 1530\256=5, so the Select cases below reach
      ' every sector.
      i = h * 6 \ 256
      f = h * 6 Mod 256
      p = v * (255 - s) \ 256
      
      If (i Mod 2 = 0) Then
        ' In even sectors the middle channel rises from about p toward v as f grows. For example,
        ' h=21 and s=v=255 give i=0, f=126, q=126 and Rgb(255,126,0).
        q = v * (255 - s * (255 - f) \ 255) \ 255
        
        Select Case (i)
          Case 0  : Return New Rgb(v, q, p)
          Case 2  : Return New Rgb(p, v, q)
          Case Else : Return New Rgb(q, p, v)
        End Select
      Else
        ' In odd sectors the middle channel falls from v toward p. For example, h=128 and s=v=255
        ' give i=3, f=0, p=0, q=255 and Rgb(0,255,255).
        q = v * (255 - s * f \ 255) \ 255
        
        Select Case (i)
          Case 1  : Return New Rgb(q, v, p)
          Case 3  : Return New Rgb(p, q, v)
          Case Else : Return New Rgb(v, p, q)
        End Select
      End If
    End Function
    
    ''' <summary>
    ''' CmyカラーモデルからRgbカラーモデルへの変換
    ''' </summary>
    ''' <param name="cmy">変換元の色</param>
    ''' <returns>変換後の色</returns>
    ''' <exception cref="System.Exception">変換後の色がRgbカラーモデルとして無効</exception>
    Public Shared Function ToRgb(ByVal cmy as Cmy) As Rgb
      ' Not on a Byte yields 255 minus the value, so C=55 becomes R=200. ToCmy(Rgb) applies the
      ' same step, so the two are exact inverses.
      Return New Rgb(Not cmy.C, Not cmy.M, Not cmy.Y)
    End Function
    
    
    
    '--- Hsv
    
    ''' <exception cref="System.Exception">変換後の色がHsvカラーモデルとして無効</exception>
    ''' <remarks>
    ''' <para>
    ''' System.Drawing.ColorからHsvカラーモデルへの変換<para/>
    ''' ローソンアルゴリズムを使用している<para/>
    ''' </para>
    ''' </remarks>
    Public Shared Function ToHsv(ByVal color as Color) As Hsv
      Return ToHsv(ToRgb(color))
    End Function
    
    ''' <exception cref="System.Exception">変換後の色がHsvカラーモデルとして無効</exception>
    ''' <remarks>
    ''' <para>
    ''' RgbカラーモデルからHsvカラーモデルへの変換<para/>
    ''' ローソンアルゴリズムを使用している<para/>
    ''' </para>
    ''' </remarks>
    Public Shared Function ToHsv(ByVal rgb as Rgb) As Hsv
      Dim r As Integer = rgb.R
      Dim g As Integer = rgb.G
      Dim b As Integer = rgb.B
      
      ' Returning early for gray also guarantees that max exceeds min below, so the divisions by
      ' sat and by max never see zero.
      If (r = g AndAlso g = b) Then
        Return New Hsv(0, 0, CByte(r))
      End If
      
      Dim max as Byte
      Dim min as Byte
      Dim diff as Integer
      Dim hue as Integer
      Dim sat as Integer
      
      ' Each branch picks the max and min channels, a base hue (0 for a red max, 85 for green, 170
      ' for blue) and a signed difference of the two non-max channels.
      If (r < g) Then
        If (b < r) Then
          max = g
          min = b
          diff = b - r
          hue = 2 * 255 \ 6
        ElseIf (g < b) Then
          max = b
          min = r
          diff = r - g
          hue = 4 * 255 \ 6
        Else
          max = g
          min = r
          diff = b - r
          hue = 2 * 255 \ 6
        End If
      Else
        If (b < g) Then
          max = r
          min = b
          diff = g - b
          hue = 0 * 255 \ 6
        ElseIf (r < b) Then
          max = b
          min = g
          diff = r - g
          hue = 4 * 255 \ 6
        Else
          max = r
          min = g
          diff = g - b
          hue = 0 * 255 \ 6
        End If
      End If
      
      sat = max - min
      ' 43 is about a sixth of 255, so the offset stays within one sector of the base. The \
      ' operator truncates toward zero; for example, diff=-128 and sat=255 give -21.
      hue += diff * 43 \ sat
      
      ' And 255 wraps a negative hue to the top of the wheel. For example, r=255, g=0, b=128 gives
      ' hue -21, which becomes 235, with S=255 and V=255; converting back yields Rgb(255,0,125).
      Return New Hsv(CByte(hue And 255), CByte(255 * sat \ max), max)
    End Function
    
    ''' <exception cref="System.Exception">変換後の色がHsvカラーモデルとして無効</exception>
    ''' <remarks>CmyカラーモデルからHsvカラーモデルへの変換</remarks>
    Public Shared Function ToHsv(ByVal cmy as Cmy) As Hsv
      Return ToHsv(ToRgb(cmy))
    End Function
    
    
    
    '--- Cmy
    
    ''' <exception cref="System.Exception">変換後の色がCmyカラーモデルとして無効</exception>
    ''' <remarks>System.Drawing.ColorからCmyカラーモデルへの変換</remarks>
    Public Shared Function ToCmy(ByVal color as Color) As Cmy
      Return ToCmy(ToRgb(color))
    End Function
    
    ''' <exception cref="System.Exception">変換後の色がCmyカラーモデルとして無効</exception>
    ''' <remarks>RgbカラーモデルからCmyカラーモデルへの変換</remarks>
    Public Shared Function ToCmy(ByVal rgb as Rgb) As Cmy
      Return New Cmy(Not rgb.R, Not rgb.G, Not rgb.B)
    End Function
    
    ''' <exception cref="System.Exception">変換後の色がCmyカラーモデルとして無効</exception>
    ''' <remarks>HsvカラーモデルからCmyカラーモデルへの変換</remarks>
    Public Shared Function ToCmy(ByVal hsv as Hsv) As Cmy
      Return ToCmy(ToRgb(hsv))
    End Function
    
  End Class  
End Namespace
