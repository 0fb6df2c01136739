' Stand-in for the FLIP program: the outside finite-element engine that the FLIP解析ナビゲータ
' starts with Btn_0607 (the user picks it with Btn_0615; its path is in FLIP解析\EXE_NAME.DAT).
' The engine is a host program and is not rebuilt. This plain stand-in runs in the FLIP解析
' folder and computes its results from its input with a linear 1-D shear column.
' Reads:
'   FLIP_CAL.dat  the data file, in the columns the navigator reads (Form1.FlipDataLoad.vb FLIP_1D_READ):
'                 COOR nodes (no. cols 1-5, y cols 21-30, up to an empty line); MATE records
'                 (no. cols 1-5, type cols 6-10; 5 lines each, Gma cols 11-20 of line 2, density
'                 cols 1-10 of line 3; type 7 = base, 2 lines, Vs cols 11-20 and density cols
'                 21-30 of line 2; the last MATE block counts); ELEM (material cols 6-10, nodes
'                 cols 11-30; a "#" line and the line after it are skipped; the element of the
'                 type-7 material ends the list); the second HIST line (count cols 11-20) and as
'                 many output lines after "# for 24" (node cols 1-10, kind cols 11-15: 1 disp,
'                 2 vel, 3 acc; TYPE NO. cols 16-20); "#---ACCMAX" (peak in m/s2 on the next
'                 line; with the long header, count cols 1-5 and dt cols 6-15 two lines later).
'   WAVEFILE.txt  "N,dt", then N accelerations (gal), from the navigator.
' Model: the linear shear column of ../ShearColumn.vb (shared with the AECDYNEQ stand-in). The
' levels are the node elevations; between two levels a layer with the soil element's density ρ,
' Vs = √(Gma/ρ) and 5 % damping; the type-7 base is the half-space (its Vs and ρ), where the input
' acts as the outcrop (2E) motion, scaled to the ACCMAX peak. No strain dependence and no pore
' pressure.
' Writes (UTF-8):
'   ff.24          per output line a block "count, TYPE NO.=t, POINT NO.=p", a title, then
'                  count lines "time value" from t = 0 (m, m/s or m/s2)
'   FLIP_MAX.csv   levels, then per level from the top "elevation,acc gal,vel cm/s,
'                  disp cm (relative to the bottom level),tau kN/m2,strain %" (peaks; tau and
'                  strain at mid-depth of the layer below, 0 for the bottom level)
'   FLIP_STRS.csv  "elements,steps", then per step the shear stress (kN/m2) of each element
'   FF.1           a listing of the model and the peaks, written last
' Ends with 1 when an input file is missing and 2 when the data do not make a column.
Imports System.Globalization
Imports System.IO
Imports System.Text

Module FlipStand
    Private ReadOnly inv As CultureInfo = CultureInfo.InvariantCulture

    Private Function Col(s As String, start As Integer, length As Integer) As String
        If s Is Nothing OrElse s.Length < start Then Return ""
        Return s.Substring(start - 1, Math.Min(length, s.Length - start + 1)).Trim()
    End Function

    Private Function Num(s As String) As Double
        Dim v As Double
        If Double.TryParse(s, NumberStyles.Float, inv, v) Then Return v
        Return 0
    End Function

    Private Function Ln(L() As String, k As Integer) As String
        If k < 0 OrElse k >= L.Length Then Return ""
        Return L(k)
    End Function

    Private Function Find(L() As String, key As String, from As Integer) As Integer
        For k As Integer = Math.Max(from, 0) To L.Length - 1
            If L(k).StartsWith(key, StringComparison.Ordinal) Then Return k
        Next
        Return -1
    End Function

    Private Function Fail(msg As String) As Integer
        Console.Error.WriteLine("FLIP: " & msg)
        Return 2
    End Function

    Function Main() As Integer
        If Not File.Exists("FLIP_CAL.dat") OrElse Not File.Exists("WAVEFILE.txt") Then
            Console.Error.WriteLine("FLIP: FLIP_CAL.dat or WAVEFILE.txt not found")
            Return 1
        End If
        Dim L() As String = File.ReadAllLines("FLIP_CAL.dat", Encoding.GetEncoding("shift_jis"))
        Dim i, j, k As Integer

        ' 節点座標
        Dim nodeY As New Dictionary(Of Integer, Double)
        i = Find(L, "COOR", 0)
        If i >= 0 Then
            For j = i + 1 To L.Length - 1
                If L(j).Trim() = "" Then Exit For
                nodeY(CInt(Num(Col(L(j), 1, 5)))) = Num(Col(L(j), 21, 10))
            Next
        End If

        ' 材料（最後の MATE ブロック）
        Dim matG As New Dictionary(Of Integer, Double), matR As New Dictionary(Of Integer, Double)
        Dim baseMat As Integer = -1, baseVs As Double = 0, baseRho As Double = 0
        i = Find(L, "MATE", 0)
        Do While i >= 0
            j = i + 1
            Do While j < L.Length
                Dim no As Integer = CInt(Num(Col(L(j), 1, 5)))
                If CInt(Num(Col(L(j), 6, 5))) = 7 Then
                    baseMat = no
                    baseVs = Num(Col(Ln(L, j + 1), 11, 10))
                    baseRho = Num(Col(Ln(L, j + 1), 21, 10))
                    j += 2
                    Exit Do
                End If
                matG(no) = Num(Col(Ln(L, j + 1), 11, 10))
                matR(no) = Num(Col(Ln(L, j + 2), 1, 10))
                j += 5
            Loop
            i = Find(L, "MATE", j)
        Loop

        ' 要素（材料と上下端の標高）
        Dim elMat As New List(Of Integer), elTop As New List(Of Double), elBot As New List(Of Double)
        i = Find(L, "ELEM", 0)
        If i >= 0 Then
            j = i + 1
            Do While j < L.Length
                Dim s As String = L(j)
                If s.StartsWith("#") Then
                    j += 2
                    Continue Do
                End If
                If s.Trim() = "" OrElse Not Char.IsDigit(s.Trim()(0)) Then Exit Do
                Dim m As Integer = CInt(Num(Col(s, 6, 5)))
                If m = baseMat Then Exit Do
                Dim top As Double = Double.MinValue, bot As Double = Double.MaxValue
                For k = 0 To 3
                    Dim nd As Integer = CInt(Num(Col(s, 11 + 5 * k, 5)))
                    If nodeY.ContainsKey(nd) Then
                        top = Math.Max(top, nodeY(nd))
                        bot = Math.Min(bot, nodeY(nd))
                    End If
                Next
                elMat.Add(m) : elTop.Add(top) : elBot.Add(bot)
                j += 1
            Loop
        End If

        ' 標高（上から）と各区間の G, ρ
        Dim lv As New List(Of Double)
        For Each y As Double In nodeY.Values
            If Not lv.Exists(Function(x) Math.Abs(x - y) < 0.0001) Then lv.Add(y)
        Next
        lv.Sort()
        lv.Reverse()
        Dim nl As Integer = lv.Count
        If nl < 2 Then Return Fail("COOR gives fewer than two elevations")
        If baseMat < 0 OrElse baseVs <= 0 OrElse baseRho <= 0 Then Return Fail("no type-7 base record with Vs and density > 0")
        Dim ne As Integer = nl - 1
        Dim h(ne - 1), G(ne - 1), rho(ne - 1) As Double
        For e As Integer = 0 To ne - 1
            h(e) = lv(e) - lv(e + 1)
            Dim mid As Double = (lv(e) + lv(e + 1)) / 2
            Dim ke As Integer = -1
            For k = 0 To elMat.Count - 1
                If elTop(k) >= mid AndAlso elBot(k) <= mid Then ke = k : Exit For
            Next
            If ke < 0 OrElse Not matG.ContainsKey(elMat(ke)) Then Return Fail("no element between elevations " & lv(e).ToString(inv) & " and " & lv(e + 1).ToString(inv))
            G(e) = matG(elMat(ke))
            rho(e) = matR(elMat(ke))
            If G(e) <= 0 OrElse rho(e) <= 0 Then Return Fail("material " & elMat(ke) & " needs Gma and density > 0")
        Next

        ' 出力要求（# for 24）
        Dim nHist As Integer = 0
        i = Find(L, "HIST", 0)
        If i >= 0 Then
            j = Find(L, "HIST", i + 1)
            If j >= 0 Then nHist = CInt(Num(Col(L(j), 11, 10)))
        End If
        Dim rqNode As New List(Of Integer), rqKind As New List(Of Integer), rqType As New List(Of Integer), rqLev As New List(Of Integer)
        i = Find(L, "# for 24", 0)
        If i >= 0 Then
            For k = 1 To nHist
                Dim s As String = Ln(L, i + k)
                Dim nd As Integer = CInt(Num(Col(s, 1, 10)))
                Dim kind As Integer = CInt(Num(Col(s, 11, 5)))
                If kind < 1 OrElse kind > 3 Then Continue For
                If Not nodeY.ContainsKey(nd) Then Return Fail("output node " & nd & " is not in COOR")
                rqNode.Add(nd) : rqKind.Add(kind) : rqType.Add(CInt(Num(Col(s, 16, 5))))
                rqLev.Add(lv.FindIndex(Function(x) Math.Abs(x - nodeY(nd)) < 0.0001))
            Next
        End If

        ' 入力波
        Dim accmax As Double = 0, nwri As Integer = 0, dtf As Double = 0
        i = Find(L, "#---ACCMAX", 0)
        If i >= 0 Then
            accmax = Num(Col(Ln(L, i + 1), 1, 10))
            If L(i) = "#---ACCMAX-----ACCFA-NWRI------TMST------TMED-IFSW" Then
                nwri = CInt(Num(Col(Ln(L, i + 3), 1, 5)))
                dtf = Num(Col(Ln(L, i + 3), 6, 10))
            End If
        End If
        Dim tok() As String = File.ReadAllText("WAVEFILE.txt").Split(New Char() {","c, " "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        If tok.Length < 2 Then Return Fail("WAVEFILE.txt has no ""N,dt"" line")
        Dim n As Integer = CInt(Num(tok(0)))
        Dim dt As Double = Num(tok(1))
        If dtf > 0 Then dt = dtf
        If nwri > 0 AndAlso nwri < n Then n = nwri
        If n < 1 OrElse dt <= 0 OrElse tok.Length < n + 2 Then Return Fail("WAVEFILE.txt is short or its step is not > 0")
        Dim ag(n - 1) As Double, peak As Double = 0
        For k = 0 To n - 1
            ag(k) = Num(tok(k + 2))
            peak = Math.Max(peak, Math.Abs(ag(k)))
        Next
        If accmax > 0 AndAlso peak > 0 Then
            For k = 0 To n - 1
                ag(k) = ag(k) * accmax * 100 / peak
            Next
        End If

        ' 層（区間ごとに ρ, Vs = √(Gma/ρ), 減衰 5 %）と基盤（半無限、減衰 0）、入力は 2E
        Dim layers(ne) As ShearLayer
        Dim t1 As Double = 0
        For e As Integer = 0 To ne - 1
            layers(e) = New ShearLayer(rho(e), Math.Sqrt(G(e) / rho(e)), h(e), 0.05)
            t1 += 4 * h(e) / layers(e).Vs
        Next
        layers(ne) = New ShearLayer(baseRho, baseVs, 0, 0)
        Dim clm As New ShearColumn(layers, ag, dt, InputMotion.Outcrop)

        ' 各標高（層の上端、最下段は基盤面）の加速度 gal・速度 cm/s・基盤面との相対変位 cm、
        ' 各層中央のせん断応力 kN/m2・ひずみ %
        Dim acc(nl - 1)(), vel(nl - 1)(), rel(nl - 1)(), tau(ne - 1)() As Double
        Dim gam(ne - 1) As Double
        Dim db() As Double = clm.Displacement(ne, 0)
        For j = 0 To nl - 1
            acc(j) = clm.Acceleration(j, 0)
            rel(j) = clm.Displacement(j, 0)
            vel(j) = New Double(n - 1) {}
            For k = 0 To n - 1
                rel(j)(k) -= db(k)
                vel(j)(k) = If(k = 0, 0, vel(j)(k - 1) + dt * acc(j)(k - 1) / 2) + dt * acc(j)(k) / 2
            Next
        Next
        For e As Integer = 0 To ne - 1
            tau(e) = clm.Stress(e, h(e) / 2)
            gam(e) = ShearColumn.PeakAbs(clm.Strain(e, h(e) / 2)) * 100
        Next

        Dim enc As New UTF8Encoding(False)
        Using sw As New StreamWriter("FLIP_STRS.csv", False, enc)
            sw.WriteLine(ne.ToString(inv) & "," & n.ToString(inv))
            For k = 0 To n - 1
                Dim line As New StringBuilder
                For e As Integer = 0 To ne - 1
                    If e > 0 Then line.Append(","c)
                    line.Append(tau(e)(k).ToString("G7", inv))
                Next
                sw.WriteLine(line.ToString())
            Next
        End Using

        Using sw As New StreamWriter("ff.24", False, enc)
            Dim kname() As String = {"", "DISP", "VEL", "ACC"}
            For k = 0 To rqNode.Count - 1
                Dim x() As Double = If(rqKind(k) = 1, rel(rqLev(k)), If(rqKind(k) = 2, vel(rqLev(k)), acc(rqLev(k))))
                sw.WriteLine(String.Format(inv, "{0,5}, TYPE NO.={1,5}, POINT NO.={2,5}", n + 1, rqType(k), rqNode(k)))
                sw.WriteLine(kname(rqKind(k)) & " X  NODE " & rqNode(k).ToString(inv))
                For st As Integer = 0 To n
                    sw.WriteLine(" " & (st * dt).ToString("0.0000E+00", inv) & " " & (If(st = 0, 0, x(st - 1)) * 0.01).ToString("0.0000E+00", inv))
                Next
            Next
        End Using

        Using sw As New StreamWriter("FLIP_MAX.csv", False, enc)
            sw.WriteLine(nl.ToString(inv))
            For j = 0 To nl - 1
                Dim tm As Double = If(j < ne, ShearColumn.PeakAbs(tau(Math.Min(j, ne - 1))), 0)
                Dim gm As Double = If(j < ne, gam(Math.Min(j, ne - 1)), 0)
                sw.WriteLine(String.Join(",", lv(j).ToString("G7", inv), ShearColumn.PeakAbs(acc(j)).ToString("G7", inv), ShearColumn.PeakAbs(vel(j)).ToString("G7", inv), ShearColumn.PeakAbs(rel(j)).ToString("G7", inv), tm.ToString("G7", inv), gm.ToString("G7", inv)))
            Next
        End Using

        Using sw As New StreamWriter("FF.1", False, enc)
            sw.WriteLine("FLIP stand-in: linear 1-D shear column")
            sw.WriteLine("steps " & n.ToString(inv) & "  dt " & dt.ToString(inv) & "  input (2E) peak " & ShearColumn.PeakAbs(ag).ToString("0.000", inv) & " gal")
            sw.WriteLine("base  Vs " & baseVs.ToString(inv) & " m/s  density " & baseRho.ToString(inv) & " t/m3  column period " & t1.ToString("0.000", inv) & " s")
            sw.WriteLine("   elevation       G(kN/m2)   rho(t/m3)   acc(gal)   tau(kN/m2)   strain(%)")
            For j = 0 To nl - 1
                Dim e As Integer = Math.Min(j, ne - 1)
                sw.WriteLine(String.Format(inv, "{0,12:0.000} {1,14:0.0} {2,11:0.000} {3,10:0.000} {4,12:0.000} {5,11:0.00000}", lv(j), If(j < ne, G(e), 0), If(j < ne, rho(e), 0), ShearColumn.PeakAbs(acc(j)), If(j < ne, ShearColumn.PeakAbs(tau(e)), 0), If(j < ne, gam(e), 0)))
            Next
        End Using
        Return 0
    End Function
End Module
