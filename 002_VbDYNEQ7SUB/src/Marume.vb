''' <summary>
''' Rounds a Double to a number of decimals, or with YSw set to a count of significant digits, in a
''' mode chosen by Sw. funMarume2 scales the value so the kept digit becomes the units digit, rounds
''' that, then scales back and restores the sign. funFmod, Log10 and SKeta are helpers it calls.
''' </summary>
Module Marume

    Public Function funMarume2(ByVal Value As Double, ByVal mr As Double, ByVal Sw As Integer, Optional ByVal YSw As Integer = 0) As Double
        Dim mv, fg, v, Decimal2 As Double
        Dim mt As Double

        ' Sw 9 returns the input unchanged; any Sw not handled below leaves mv at 0, so the result
        ' is 0.
        If Sw = 9 Then
            ' no calcu
            funMarume2 = Value
            Exit Function
        End If

        ' Every mode works on the magnitude, so rounding is symmetric about zero.
        If Value < 0 Then
            fg = -1
            Value = -Value
        Else
            fg = 1
        End If

        ' With YSw set, 123.4 and mr 3 has three integer digits, so mt is 1 and the result is 123.
        If YSw = 0 Then
            mt = 1 / (10 ^ mr)
        Else
            mt = 1 / (10 ^ (mr - SKeta(Value)))
        End If

        Value = Value / mt
        Select Case (Sw)
            ' Adding 0.501 makes fractions from 0.499 round up.
            Case 0
                ' ROUND
                mv = Int(Value + 0.501)
            Case 1
                ' JIS 4 ROUNDS WITH AN EVEN NUMBER
                v = Value - Fix(Value)
                ' A fraction within 0.0001 of a half goes to the even neighbour; other values
                ' round half up after a magnitude-scaled epsilon absorbs binary error.
                If v > 0.4999 And v < 0.5001 Then
                    If Fix(Value) Mod 2 = 0 Then
                        mv = Fix(Value)
                    Else
                        mv = Fix(Value) + 1
                    End If

                Else
                    Value = Value + 0.5 + 1 / (10 ^ (15 - Int(Log10(Value))))
                    mv = Fix(Value)
                End If
            ' The 0.001 tolerance keeps 12.0005 at 12 while 12.01 becomes 13.
            Case 2
                ' ROUNDUP
                mv = Int(Value - 0.001) + 1
            Case 3
                ' ROUNDDOWN
                mv = Int(Value + 0.001)
            Case 4
                ' ROUNDDOWN - JIS 4 ROUNDS WITH AN EVEN NUMBER
                mv = Int(Value + 0.001)
                ' Only the first decimal digit decides: 12.5 stays 12, 13.5 becomes 14, and 12.57
                ' stays 12.
                Decimal2 = Int(Value * 10 + 0.001)
                If (funFmod(Decimal2, 10) = 5) Then
                    If (funFmod(mv, 2) <> 0) Then
                        mv = mv + 1
                    End If
                ElseIf (funFmod(Decimal2, 10) > 5) Then
                    mv = mv + 1
                End If


            Case 8 ' 2022/01/04
                'ACAD서식 요구사항 : 소수점 의 단위는 자동으로 ８이 나온다.
                'acadFmt8KIに対する修正、MARUME.vb / Marume.agl（Public Function funMarumeSub）
                '７KI：９→５、４→０、３→０、２→４、１→０、０→０
                '８KI：９→９、４→０、３→０、２→３、１→８、０→０
                mv = Int(Value + 0.001)
                Decimal2 = Int(Value * 10 + 0.001)

                ' Any digit past the first decimal switches to half-up rounding; otherwise the
                ' case 4 rule applies.
                If (funFmod(Value * 10 + 0.001, 1) > 0.001) Then
                    mv = Int(Value + 0.501)

                Else
                    If (funFmod(Decimal2, 10) = 5) Then
                        If (funFmod(mv, 2) <> 0) Then
                            mv = mv + 1
                        End If
                    ElseIf (funFmod(Decimal2, 10) > 5) Then
                        mv = mv + 1
                    End If
                End If

        End Select

        funMarume2 = mv * fg * mt
    End Function

    Public Function funFmod(x As Double, y As Double) As Double
        Dim tmp As Integer

        ' Int floors, so the result takes y's sign; the quotient must fit in Integer.
        tmp = Int(x / y)
        funFmod = x - tmp * y

    End Function

    Public Function Log10(ByVal x As Double) As Double
        If x = 0 Then
            Log10 = 0
        Else
            Log10 = Math.Log(x) / Math.Log(10#)
        End If
    End Function


    Public Function SKeta(ByVal x As Double) As Integer
        If x = 0 Then
            SKeta = 0
        Else
            x = Math.Abs(x)
            ' Counts integer digits: 123.4 gives 3, 0.05 gives -1; the epsilon keeps exact powers
            ' such as 1000 from falling just below an integer log.
            SKeta = Int(Log10(x + 1 / (10 ^ (14 - Int(Log10(x)))))) + 1
        End If
    End Function


End Module
