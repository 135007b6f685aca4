' Converts between WGS-84 latitude and longitude in decimal degrees and UTM easting and northing
' in meters, using series expansions of the transverse Mercator projection with scale factor
' 0.9996. GeogToUTM picks the 6-degree zone from the longitude and finds that zone's central
' meridian. It then expands the meridian arc and the longitude offset into easting and northing.
' UTMtoGeog reverses this: it recovers the footpoint latitude from the northing and corrects it
' with the easting offset. Both use the same ellipsoid axes and degree-to-radian factor, and the
' zone from the first must be passed back to the second.
#Region "Imports statements"

Option Strict On
Option Explicit On
Option Infer Off

Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing

#End Region

Module modCoordsWGS84
  ''' <summary>
  ''' Multiplying degrees by this gives radians, and dividing radians by it gives degrees.
  ''' </summary>
  Private Const dRad As Double = 0.017453292519943295 '  2 * dPi / 360

  Public Sub GeogToUTM(ByVal dLatd As Double, ByVal dLngd As Double, ByRef dEasting As Double, ByRef dNorthing As Double, ByRef iUTMz As Integer)
    Const k0 As Double = 0.9996
    Dim e As Double, e1 As Double
    Dim eps2 As Double
    Dim iLatitudeBand As Integer
    Dim RadLat As Double
    Dim rho As Double
    Dim eta2 As Double
    Dim t2 As Double
    Dim L0 As Double
    Dim DeltaLambda As Double
    Dim b As Double
    Dim MeridianArcBase As Double, MeridianArcFromLat As Double
    Dim FalseEasting As Double

    'WGS-1984
    Const A As Double = 6378137.0 '   meters
    Const SemiMinorAxis As Double = 6356752.314247833 '   meters

    ' First eccentricity of the ellipsoid, sqrt(1 - b²/a²), taken from the two semi-axes.
    e = Math.Sqrt(1.0# - SemiMinorAxis / A * (SemiMinorAxis / A))
    RadLat = dLatd * dRad
    ' Zones are 6 degrees wide, counted from 180°W. For longitude 12.5, (12.5 + 180) / 6 = 32.08,
    ' Int gives 32, so the zone is 33.
    iUTMz = CInt(1 + Int((dLngd + 180) / 6))
    If dLatd > -80 And dLatd < 72 Then
      iLatitudeBand = CInt(Int((dLatd + 80) / 8) + 2)
    End If
    ' Central meridian of the zone. For zone 33 this is 3 + 192 - 180 = 15 degrees.
    L0 = 3 + 6 * (iUTMz - 1) - 180

    e1 = e / Math.Sqrt(1.0# - e * e) ': equation 3.10 '  3.0.30
    ' Numerically the same as e squared, and used as the expansion variable of the meridian arc
    ' series.
    eps2 = 1 - SemiMinorAxis / A * (SemiMinorAxis / A) '    '  3.0.39
    eta2 = e * e / (1 - e * e) ': equation 4.14 '   3.0.42
    ' Radius of curvature in the prime vertical, a / sqrt(1 - e² sin² φ).
    rho = A / Math.Sqrt(1 - e * Math.Sin(RadLat) * (e * Math.Sin(RadLat))) '    3.0.40
    t2 = Math.Tan(RadLat) * Math.Tan(RadLat) ': p. 182 '   3.0.43
    b = eta2 * Math.Cos(RadLat) * Math.Cos(RadLat) ': equation 4.15 '     3.0.44

    ' Longitude offset from the central meridian in radians, already multiplied by cos φ, so the
    ' easting and northing series use it directly as their expansion term.
    DeltaLambda = (dLngd - L0) * dRad * Math.Cos(RadLat) ': equation 3.22 '   3.0.35

    ' Meridian distance from the equator to the latitude. It is a series in e² over sin 2φ, sin 4φ
    ' and sin 6φ terms, and the last line scales it by the semi-major axis.
    MeridianArcFromLat = RadLat * (1.0# - eps2 * (0.25 + eps2 * (0.046875 + 5 * eps2 / 256))) '          3.0.36
    MeridianArcFromLat -= Math.Sin(2 * RadLat) * (eps2 * (0.375 + eps2 * (0.09375 + 45 * eps2 / 1024))) '  3.0.36
    MeridianArcFromLat += Math.Sin(4 * RadLat) * (eps2 * eps2 * (0.05859375 + eps2 * 45 / 1024)) '         3.0.36
    MeridianArcFromLat -= Math.Sin(6 * RadLat) * (eps2 * eps2 * eps2 * 0.011393229166666666) '                3.0.36
    MeridianArcFromLat = MeridianArcFromLat * A '                                                              3.0.36
    MeridianArcBase = 0
    FalseEasting = 500000 '  m
    ' Easting is measured from the central meridian and then raised by 500000 m, so points west of
    ' that meridian stay positive.
    dEasting = k0 * rho * DeltaLambda * (1.0# + DeltaLambda * DeltaLambda * ((1.0# - t2 + b) / 6.0# + DeltaLambda * DeltaLambda * (5.0# - 18.0# * t2 + t2 * t2 + 72.0# * b - 58.0# * eta2) / 120.0#)) + FalseEasting ': 3.0.37

    dNorthing = k0 * (MeridianArcFromLat - MeridianArcBase + rho * Math.Tan(RadLat) * (DeltaLambda * DeltaLambda * (1.0# / 2.0# + DeltaLambda * DeltaLambda * ((5.0# - t2 + 9.0# * b + 4.0# * b * b) / 24.0# + DeltaLambda * DeltaLambda * (61.0# - 58.0# * t2 + t2 * t2 + 600 * b - 330 * eta2) / 720.0#)))) ': 3.0.38
    ' Southern latitudes give a negative northing, which is shifted up by 10000000 m. The
    ' hemisphere itself is not returned, so callers must keep track of it to pass bSouth to
    ' UTMtoGeog.
    If dNorthing < 0 Then dNorthing = 10.0E+6 + dNorthing
  End Sub

  Public Sub UTMtoGeog(ByVal dX As Double, ByVal dY As Double, ByVal iUTMz As Integer, ByVal bSouth As Boolean, ByRef dLngd As Double, ByRef dLat As Double)
    'dX Easting
    'dY Northing
    Const k0 As Double = 0.9996
    Const A As Double = 6378137.0 '  meters
    Const SemiMinorAxis As Double = 6356752.314247833 '   meters

    Dim ro0 As Double
    Dim e As Double, e1 As Double
    Dim eps2 As Double, eta2 As Double
    Dim t As Double, b As Double
    Dim L0 As Double
    Dim rho As Double
    Dim DeltaLambda As Double, DeltaY2 As Double
    Dim RadLat As Double
    Dim b1 As Double, b2 As Double, MeridianArcFromLat As Double, MeridianArcBase As Double
    Dim MeridianArc As Double

    e = Math.Sqrt(1.0# - SemiMinorAxis / A * (SemiMinorAxis / A))
    e1 = e / Math.Sqrt(1.0# - e * e) ': p. 9
    eps2 = 1 - SemiMinorAxis / A * (SemiMinorAxis / A) '  p. 176
    eta2 = e * e / (1 - e * e) ': equation 4.14 '     p. 178

    L0 = 3 + 6 * (iUTMz - 1) - 180

    ' Series parameter (1 - sqrt(1 - e²)) / (1 + sqrt(1 - e²)), used by the footpoint latitude
    ' expansion below.
    b1 = (1 - Math.Sqrt(1 - e * e)) / (1 + Math.Sqrt(1 - e * e)) '  3.0.25

    MeridianArcBase = 0 ': 0 for latitude origin =0 '       3.0.36
    ' Removing the scale factor turns the northing into the true meridian arc length from the
    ' equator.
    MeridianArc = MeridianArcBase + (dY / (k0)) ': p. 167
    ' When bSouth is True, the 10,000,000 m false northing is removed first.
    If bSouth Then MeridianArc = MeridianArcBase + (dY - 10000000) / (k0)

    ' Dividing by the leading coefficient of the meridian arc series gives the rectifying latitude
    ' in radians.
    MeridianArcFromLat = MeridianArc / (A * (1 - eps2 * (0.25 + eps2 * (0.046875 + 5 * eps2 / 256)))) '  3.0.36

    ' Footpoint latitude is the latitude whose meridian arc equals the northing. It is refined
    ' from the rectifying latitude with sin 2, 4, 6 and 8 terms.
    b2 = MeridianArcFromLat + b1 * (1.5 - 27 * b1 * b1 / 32) * Math.Sin(2 * MeridianArcFromLat)
    b2 += b1 * b1 * (1.3125 - 55 * b1 * b1 / 32) * Math.Sin(4 * MeridianArcFromLat) ': p. 167, 3.0.34
    b2 += b1 * b1 * b1 * (Math.Sin(6 * MeridianArcFromLat) * 151 / 96 + (b1) * Math.Sin(8 * MeridianArcFromLat) * 1097 / 512) ': p. 167, 3.0.34

    b = eta2 * Math.Cos(b2) * Math.Cos(b2) ': 3.0.44
    t = Math.Tan(b2) * Math.Tan(b2) ': 3.0.43
    rho = A / Math.Sqrt(1 - e * Math.Sin(b2) * (e * Math.Sin(b2))) '    3.0.40

    ' Radius of curvature along the meridian at the footpoint latitude.
    ro0 = rho * (1 - e * e) / (1 - e * Math.Sin(b2) * (e * Math.Sin(b2)))

    ' Easting offset from the central meridian, scaled by the prime vertical radius. When the
    ' point lies on the central meridian this is zero, so the latitude equals the footpoint
    ' latitude and the longitude equals L0.
    DeltaY2 = (dX - 500000) / (rho * k0)
    RadLat = DeltaY2 * DeltaY2 * (1 / 2 - DeltaY2 * DeltaY2 * (5 + 3 * t + 10 * b - 4 * b * b - 9 * eta2) / 24)
    RadLat += Math.Pow(DeltaY2, 6.0#) * (61 + 90 * t + 298 * b + 45 * t * t - 252 * eta2 - 3 * b * b) / 720 ' p. 128-129
    ' The series is subtracted from the footpoint latitude; for small offsets this pulls the
    ' latitude toward the equator.
    RadLat = b2 - (rho * Math.Tan(b2) / ro0) * RadLat
    dLat = RadLat / dRad

    DeltaLambda = (DeltaY2 * (1 + DeltaY2 * DeltaY2 * ((-1 - 2 * t - b) / 6 + DeltaY2 * DeltaY2 * (5 - 2 * b + 28 * t - 3 * b * b + 8 * eta2 + 24 * t * t) / 120))) / Math.Cos(b2) '          3.0.41
    ' The longitude offset is converted to degrees and added to the zone's central meridian.
    dLngd = L0 + DeltaLambda / dRad
  End Sub

End Module
