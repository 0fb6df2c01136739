' Supplies stateless numeric helpers: a routine that rounds a value to a multiple of a step, and
' plane-geometry routines built on the 2D cross product funCal_vec2. From given points they derive
' a perpendicular offset point, an extended point and a line intersection, and funCal_cvt maps a
' point through translation, rotation and scaling. Results come back through ByRef parameters with
' an Integer status, and on failure the outputs are left untouched.
Option Strict Off
Option Explicit On
Imports AECLicense2.Functions
Imports VB = Microsoft.VisualBasic
Imports Matrix = AECLicense2.Matrixs.Matrix ''デリゲート用
Imports System.Drawing.Printing

Module Module2

    Public Select_Mode As Boolean
    '20210409 追加

    Public Function funMarume(ByVal Value As Double, ByVal Mr As Double, ByVal Hh As Integer) As Double
        Dim mxx As Double
        Dim Value_plus As Double
        ' Hh 9 returns Value unchanged, 0 rounds to the nearest multiple of Mr, and 1 truncates
        ' toward zero. Any other code leaves mxx at 0 and returns 0. Rounding works on the
        ' magnitude, so Value -1.26 with Mr 0.1 gives -1.3 in mode 0 and -1.2 in mode 1.
        If Hh = 9 Then
            funMarume = Value
        Else
            Value = Value / Mr
            If Value < 0 Then
                Value_plus = -1
                Value = -Value
            Else
                Value_plus = 1
            End If
            If Hh = 0 Then
                ' The 0.501 offset makes a fraction of 0.499 already round up, and the 0.001 below
                ' lets a quotient of 2.9995 truncate to 3.
                mxx = Int(Value + 0.501)
            ElseIf Hh = 1 Then
                mxx = Fix(Value + 0.001)
            End If
            funMarume = mxx * Value_plus * Mr
        End If
    End Function
    '********************************************************************************************************************************
    Public Function funCal_vrt(ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double, ByVal rl As Double, ByRef xk As Double, ByRef yk As Double) As Integer
        Dim rr, rr2 As Double
        ' Gives the point at distance rl from b, perpendicular to ab and turned clockwise from the
        ' b-to-a direction in y-up axes. A negative rl takes the other side. Example: a (0,0), b
        ' (2,0), rl 1 gives (2,1).
        rr = (xa - xb) * (xa - xb) + (ya - yb) * (ya - yb)
        rr = Math.Sqrt(rr)
        If Math.Abs(rr) < 0.0000000001 Then
            funCal_vrt = -1
        Else
            rr2 = rl / rr
            xk = xb * (1 - rr2) + rr2 * (xb - yb + ya)
            yk = yb * (1 - rr2) + rr2 * (yb - xa + xb)
            funCal_vrt = 0
        End If
    End Function
    '********************************************************************************************************************************
    Public Function funCal_hrz(ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double, ByVal rl As Double, ByRef xk As Double, ByRef yk As Double) As Integer
        Dim rr, rr2 As Double
        ' Extends the line from a through b by rl beyond b, and a negative rl stops short of b.
        ' Example: a (0,0), b (2,0), rl 1 gives (3,0).
        rr = (xa - xb) * (xa - xb) + (ya - yb) * (ya - yb)
        rr = Math.Sqrt(rr)
        If Math.Abs(rr) < 0.0000000001 Then
            funCal_hrz = -1
        Else
            rr2 = (rr + rl) / rr
            xk = xa * (1 - rr2) + rr2 * xb
            yk = ya * (1 - rr2) + rr2 * yb
            funCal_hrz = 0
        End If
    End Function
    '********************************************************************************************************************************
    Public Function funCal_ktn(ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double, ByVal xc As Double, ByVal yc As Double, ByVal xd As Double, ByVal yd As Double, ByRef xk As Double, ByRef yk As Double) As Integer
        'Function return
        '0   :OK
        '-1  :error
        '1   :ab延長上
        '2   :cd延長上
        '3   :ab,cd延長上
        Dim vec1, vec2, ttt1, ttt2, ss1, ss2, tt3, tt4 As Double
        Dim ssr1, ttr1 As Double
        ' tt3 and tt4 are the crossing's parameters along ab and along cd. vec2 is always -vec1,
        ' so testing vec1 alone catches parallel lines. Example: a (0,0), b (2,0), c (1,-1), d
        ' (1,1) give 0.5 on both lines and the point (1,0).
        vec1 = funCal_vec2(xa, ya, xb, yb, xc, yc, xd, yd)
        vec2 = funCal_vec2(xc, yc, xd, yd, xa, ya, xb, yb)
        ttt1 = funCal_vec2(xa, ya, xc, yc, xc, yc, xd, yd)
        ttt2 = funCal_vec2(xc, yc, xa, ya, xa, ya, xb, yb)
        If Math.Abs(vec1) < 0.0000000001 Then
            funCal_ktn = -1
        Else
            tt3 = (ttt1 / vec1)
            ss1 = 1 - tt3
            tt4 = (ttt2 / vec2)

            ss2 = 1 - tt4
            ssr1 = Math.Abs(tt3)
            ttr1 = Math.Abs(tt4)
            ' The point is computed from whichever line has the parameter of smaller magnitude.
            If ssr1 <= ttr1 Then
                xk = xa * (1 - tt3) + tt3 * xb
                yk = ya * (1 - tt3) + tt3 * yb

            Else
                xk = xc * ss2 + tt4 * xd
                yk = yc * ss2 + tt4 * yd
            End If
            funCal_ktn = 0
            If tt3 < 0 Or tt3 > 1 Then funCal_ktn = funCal_ktn + 1
            If (tt4 < 0 Or tt4 > 1) Then funCal_ktn = funCal_ktn + 2
        End If
    End Function
    '********************************************************************************************************************************
    Public Function funCal_vec2(ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double, ByVal xc As Double, ByVal yc As Double, ByVal xd As Double, ByVal yd As Double) As Double
        ' Cross product of the vectors a-to-b and c-to-d. It is zero for parallel vectors.
        Dim xx1, xx2, xx3 As Double
        xx1 = (xb - xa) * (yd - yc)
        xx2 = (yb - ya) * (xd - xc)
        xx3 = xx1 - xx2
        funCal_vec2 = xx3
    End Function
    ''' <summary>
    ''' Shifts the point so (zx, zy) becomes the origin, rotates it by the caller's cosine and sine,
    ''' scales it by scl and offsets it by (kx, ky). Example: (2,1) with origin (1,1), cs 0, sn 1,
    ''' scale 2 and offset (10,10) gives (10,12).
    ''' </summary>
    Public Function funCal_cvt(ByVal mx As Double, ByVal my As Double, ByVal zx As Double, ByVal zy As Double, ByVal cs As Double, ByVal sn As Double, ByVal scl As Double, ByVal kx As Double, ByVal ky As Double, ByRef ax As Double, ByRef ay As Double) As Integer
        Dim dx, dy, cx, cy As Double
        dx = mx - zx
        dy = my - zy
        cx = dx * cs - dy * sn
        cy = dx * sn + dy * cs
        ax = kx + cx * scl
        ay = ky + cy * scl
        funCal_cvt = 0
    End Function
End Module
