' Stand-in for the StateCU consumptive-use model program (statecu.exe), which the GUI runs from its
' install folder as "statecu.exe <scenario>" with the scenario's folder as the current directory,
' and whose output files the GUI then reads. It is not the model. It reads <scenario>.rcu and the
' input files it names, makes a plain monthly estimate of crop consumptive use (Blaney-Criddle,
' u = k * t * p / 100) and, when the control file asks for water supply, a plain water budget from
' the historic diversions. It writes the files the GUI opens: <scenario>.log, .sum, .obc (ioption 1)
' or .opm (ioption 5), .dwb, .4wb and .swb (iwatsup > 0) and the binary time series <scenario>.BD1.
' The log holds a line " Successful ..." only when the run went through; otherwise it names the
' problem.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO

Module StateCU

    Private Const Missing As Single = -999
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly MonthNames() As String = {"", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
    Private ReadOnly Category() As String = {"SW flood", "SW sprinkler", "SW+GW flood", "SW+GW sprinkler"}

    ' Problems in the inputs; the message goes to the log as it is.
    Private Class InputProblem
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Private Class Station
        Public ID, Name As String
        Public Lat, Elev As Single
    End Class

    Private Class Struc
        Public ID, Name As String
        Public Lat, Elev, AWC As Single
        Public WtID As New List(Of String)
        Public TmpWt, PptWt, OroTmp, OroPpt As New List(Of Single)
        Public DayPct() As Double
    End Class

    ' A crop coefficient curve: k against day of year (ByDay) or against percent of the season.
    Private Class Curve
        Public Name As String
        Public ByDay As Boolean
        Public X As New List(Of Single), K As New List(Of Single)
        Public Function At(ByVal xv As Double) As Single
            If X.Count = 0 Then Return 0
            If xv <= X(0) Then Return K(0)
            For i As Integer = 1 To X.Count - 1
                If xv <= X(i) Then Return K(i - 1) + (K(i) - K(i - 1)) * (xv - X(i - 1)) / Math.Max(0.0001, X(i) - X(i - 1))
            Next
            Return K(X.Count - 1)
        End Function
    End Class

    Private Class CropArea
        Public Crop As String
        Public Acres As Single
    End Class

    ' One irrigation parameter record (.ipy) of a structure and year. Area: acres of SW flood, SW
    ' sprinkler, SW+GW flood and SW+GW sprinkler land.
    Private Class IrrParm
        Public CanalEff As Single = 1, FloodEff As Single = 1, SprEff As Single = 1, MaxPump As Single
        Public Area(3) As Single
    End Class

    ' The results of one structure in one month; depths in inches, volumes in acre-feet.
    Private Class MonthResult
        Public Acres, Temp, Precip, DayPct, F, Kc, CUin, PeIn As Single
        Public CU, Pe, IWR As Single
        Public Div, CanalLoss, Farm, CUsw, Pump, CUgw, Shortage, NonCons As Single
        Public CatIWR(3), CatSW(3), CatGW(3) As Single
    End Class

    Private Folder, BaseName As String
    Private ReadOnly LogLines As New List(Of String)
    Private Reading As String = ""
    Private ReadOnly Warned As New HashSet(Of String)

    ' Input file names from the .rcu by short key, as full paths.
    Private ReadOnly Files As New Dictionary(Of String, String)

    ' Control file (.ccu)
    Private ReadOnly Titles As New List(Of String)
    Private BegYr, EndYr, IOption, IPrec, IClim, IWatSup, InpSum, IOut1 As Integer
    Private S4WBStrID As String = ""

    Private ReadOnly Stations As New Dictionary(Of String, Station)
    Private ReadOnly Strucs As New List(Of Struc)
    Private Tmp, Ppt, Ddh As Dictionary(Of String, Single())
    Private ReadOnly Curves As New Dictionary(Of String, Curve)
    Private ReadOnly Seasons As New Dictionary(Of String, Integer())
    Private ReadOnly Plantings As New Dictionary(Of String, List(Of CropArea))
    Private ReadOnly Ipy As New Dictionary(Of String, IrrParm)
    Private Results(,,) As MonthResult

    Function Main(ByVal args() As String) As Integer
        If args.Length = 0 Then
            Console.WriteLine("usage: statecu <scenario>   (the .rcu name without its extension)")
            Return 1
        End If
        ' The GUI passes the scenario unquoted, so a name with spaces arrives in pieces.
        BaseName = FixSep(String.Join(" ", args))
        If LCase(Right(BaseName, 4)) = ".rcu" Then BaseName = Left(BaseName, Len(BaseName) - 4)
        Dim rcu As String = Path.GetFullPath(BaseName & ".rcu")
        Folder = Path.GetDirectoryName(rcu)
        Dim ok As Boolean = False
        Note(" StateCU stand-in run, scenario " & BaseName & ", " & Now.ToString("yyyy-MM-dd HH:mm:ss", Inv))
        Try
            Reading = rcu
            If Not File.Exists(rcu) Then Throw New InputProblem("the response file " & rcu & " does not exist")
            Note(" Reading response file: " & rcu)
            ReadRcu(rcu)
            ReadInputs()
            Compute()
            WriteOutputs()
            ok = True
        Catch ex As InputProblem
            Note(" Error: " & ex.Message)
        Catch ex As Exception
            Note(" Error: " & Reading & ": " & ex.Message)
        End Try
        If ok Then
            Note(" Successful termination of the StateCU stand-in run")
        Else
            Note(" Run stopped: correct the input named above and run again.")
        End If
        File.WriteAllLines(BaseName & ".log", LogLines.ToArray())
        Return If(ok, 0, 1)
    End Function

    Private Sub Note(ByVal s As String)
        LogLines.Add(s)
    End Sub

    Private Sub Warn(ByVal s As String)
        If Warned.Add(s) Then Note(" Warning: " & s)
    End Sub

    ' "\" separates folders as well as the system's own separator.
    Private Function FixSep(ByVal s As String) As String
        Return s.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Private Function N(ByVal v As Double, ByVal dec As Integer, Optional ByVal w As Integer = 10) As String
        Return v.ToString("F" & dec, Inv).PadLeft(w)
    End Function

    Private Function Words(ByVal s As String) As String()
        Return s.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' The lines of a file other than "#" comments (and, if asked, blank lines).
    Private Function DataLines(ByVal fname As String, Optional ByVal skipBlank As Boolean = False) As List(Of String)
        Dim lines As New List(Of String)
        For Each s As String In File.ReadAllLines(fname)
            If Left(s, 1) = "#" Then Continue For
            If skipBlank And Trim(s) = "" Then Continue For
            lines.Add(s)
        Next
        If lines.Count = 0 Then Throw New InputProblem(fname & " holds no data")
        Return lines
    End Function

    '---------------------------------------------------------------------------------------------
    ' Response file: "KEY = file" or "file, KEY" lines, short or long keys, "#" starts a comment.
    '---------------------------------------------------------------------------------------------
    Private Sub ReadRcu(ByVal rcu As String)
        For Each line As String In File.ReadAllLines(rcu)
            Dim key As String = "", name As String = ""
            Dim p As Integer = InStr(line, "#")
            If p > 0 Then line = Left(line, p - 1)
            p = InStr(line, "=")
            If p > 0 Then
                key = Trim(Left(line, p - 1))
                name = Trim(Mid(line, p + 1))
                If Left(name, 1) = """" Then name = Split(Mid(name, 2), """")(0)
            ElseIf InStr(line, ",") > 0 Then
                p = InStr(line, ",")
                name = Trim(Left(line, p - 1))
                Dim w() As String = Words(Mid(line, p + 1))
                If w.Length > 0 Then key = w(0)
            End If
            If key = "" Or name = "" Then Continue For
            Dim k As String = ShortKey(key)
            If k <> "" Then Files(k) = Path.Combine(Folder, FixSep(name))
        Next
    End Sub

    Private Function ShortKey(ByVal key As String) As String
        Select Case key
            Case "ccu", "CUControl" : Return "ccu"
            Case "cli", "ClimateStation" : Return "cli"
            Case "str", "Structure" : Return "str"
            Case "tmp", "MeanTemperature_Monthly" : Return "tmp"
            Case "ppt", "Precipitation_Monthly" : Return "ppt"
            Case "fd", "FrostDate_Yearly" : Return "fd"
            Case "cch", "CropCharacteristic" : Return "cch"
            Case "kbc", "Blaney-Criddle_CropCoefficient" : Return "kbc"
            Case "kpm", "Penman_CropCoefficient" : Return "kpm"
            Case "cds", "CropDistribution_Yearly" : Return "cds"
            Case "ddh", "Diversion_Historic_Monthly" : Return "ddh"
            Case "ipy", "IrrigationParameter_Yearly" : Return "ipy"
        End Select
        Return ""
    End Function

    ' The full name of the input file under key, which must be named in the .rcu and exist.
    Private Function Need(ByVal key As String, ByVal what As String) As String
        If Not Files.ContainsKey(key) Then Throw New InputProblem("the " & what & " file (" & key & ") is not named in " & BaseName & ".rcu")
        If Not File.Exists(Files(key)) Then Throw New InputProblem("the " & what & " file (" & key & ") named in " & BaseName & ".rcu does not exist: " & Files(key))
        Reading = Files(key)
        Note(" Reading " & what & " file: " & Files(key))
        Return Files(key)
    End Function

    '---------------------------------------------------------------------------------------------
    ' Input files
    '---------------------------------------------------------------------------------------------
    Private Sub ReadInputs()
        ReadCcu(Need("ccu", "control"))
        ReadCli(Need("cli", "climate station"))
        ReadStr(Need("str", "structure"))
        Tmp = ReadMonthly(Need("tmp", "monthly temperature"))
        ' Precipitation is needed only for the effective precipitation (iprec > 0).
        If IPrec > 0 Or Files.ContainsKey("ppt") Then Ppt = ReadMonthly(Need("ppt", "monthly precipitation"))
        If Files.ContainsKey("cch") Then ReadCch(Need("cch", "crop characteristics"))
        If IOption = 1 Then
            ReadCurves(Need("kbc", "Blaney-Criddle crop coefficient"), True)
        Else
            ReadCurves(Need("kpm", "Penman-Monteith crop coefficient"), False)
        End If
        ReadCds(Need("cds", "crop distribution"))
        If IWatSup > 0 Then
            ReadIpy(Need("ipy", "irrigation parameter"))
            Ddh = ReadMonthly(Need("ddh", "historic diversion"))
        End If
    End Sub

    ' Records are positional after "#" lines: 1-3 titles, 4 years, 5 ioption, 6 iprec, 7 iclim,
    ' 8 iwatsup, 9 inpsum, 14 iout1 (and the .4wb structure), 15 iflood followed by that many crop
    ' names. A climate station scenario (iclim = 0) ends at record 7 and has no water supply.
    Private Sub ReadCcu(ByVal fname As String)
        Dim lines() As String = File.ReadAllLines(fname)
        Dim rec As Integer = 0, i As Integer = 0
        While i < lines.Length
            Dim s As String = lines(i)
            i += 1
            If Left(s, 1) = "#" Then Continue While
            rec += 1
            Select Case rec
                Case 1 To 3
                    Titles.Add(Trim(s))
                Case 4
                    Dim w() As String = Words(s)
                    If w.Length < 2 OrElse Not (IsNumeric(w(0)) And IsNumeric(w(1))) Then Throw New InputProblem("record 4 of the control file must hold the begin and end years: " & s)
                    BegYr = CInt(w(0))
                    EndYr = CInt(w(1))
                Case 5 : IOption = CInt(Val(Mid(s, 1, 4)))
                Case 6 : IPrec = CInt(Val(Mid(s, 1, 4)))
                Case 7
                    IClim = CInt(Val(Mid(s, 1, 4)))
                    If IClim = 0 Then Exit While
                Case 8 : IWatSup = CInt(Val(Mid(s, 1, 4)))
                Case 9 : InpSum = CInt(Val(Mid(s, 1, 4)))
                Case 14
                    Dim w() As String = Words(s)
                    If w.Length > 0 Then IOut1 = CInt(Val(w(0)))
                    If IOut1 >= 10 Then IOut1 -= 10
                    If IOut1 = 4 And w.Length > 1 AndAlso Left(w(1), 1) <> "-" Then S4WBStrID = w(1)
                Case 15
                    i += CInt(Val(Mid(s, 1, 4)))
            End Select
        End While
        If rec < 7 Then Throw New InputProblem("the control file " & fname & " ends before record 7 (iclim)")
        If BegYr < 1 Or EndYr < BegYr Then Throw New InputProblem("the control file years " & BegYr & " - " & EndYr & " are not a period")
        If IOption <> 1 And IOption <> 5 Then Throw New InputProblem("CU method ioption = " & IOption & " in the control file; only 1 (Blaney-Criddle) and 5 (Penman-Monteith) are run")
        If IWatSup <> 0 And IWatSup <> 1 And IWatSup <> 2 And IWatSup <> 4 Then Throw New InputProblem("water supply option iwatsup = " & IWatSup & " in the control file; it must be 0, 1, 2 or 4")
    End Sub

    ' Stations: ID 1-12, latitude 13-18, elevation 19-27, name 60-83.
    Private Sub ReadCli(ByVal fname As String)
        For Each s As String In DataLines(fname, True)
            Dim st As New Station With {.ID = Trim(Mid(s, 1, 12)), .Lat = Val(Mid(s, 13, 6)), .Elev = Val(Mid(s, 19, 9)), .Name = Trim(Mid(s, 60, 24))}
            Stations(st.ID) = st
        Next
    End Sub

    ' Structure record: ID 1-12, latitude 13-18, elevation 19-27, name 60-83, number of weights
    ' 84-87, AWC 88-95; then one line per weight: station 1-12, temperature weight 13-18,
    ' precipitation weight 19-27, temperature adjustment (F per 1000 ft) 28-36, precipitation
    ' factor 37-45.
    Private Sub ReadStr(ByVal fname As String)
        Dim lines As List(Of String) = DataLines(fname, True)
        Dim i As Integer = 0
        While i < lines.Count
            Dim s As String = lines(i)
            Dim st As New Struc With {.ID = Trim(Mid(s, 1, 12)), .Lat = Val(Mid(s, 13, 6)), .Elev = Val(Mid(s, 19, 9)), .Name = Trim(Mid(s, 60, 24)), .AWC = Val(Mid(s, 88, 8))}
            Dim nw As Integer = CInt(Val(Mid(s, 84, 4)))
            For j As Integer = 1 To nw
                i += 1
                If i >= lines.Count Then Throw New InputProblem("structure " & st.ID & " lists " & nw & " station weights but " & fname & " ends")
                s = lines(i)
                st.WtID.Add(Trim(Mid(s, 1, 12)))
                st.TmpWt.Add(Val(Mid(s, 13, 6)))
                st.PptWt.Add(Val(Mid(s, 19, 9)))
                st.OroTmp.Add(Val(Mid(s, 28, 9)))
                st.OroPpt.Add(Val(Mid(s, 37, 9)))
                If Not Stations.ContainsKey(Trim(Mid(s, 1, 12))) Then Warn("structure " & st.ID & " weights station " & Trim(Mid(s, 1, 12)) & ", which is not in the climate station file")
            Next
            st.DayPct = DaylightPercents(st.Lat)
            Strucs.Add(st)
            i += 1
        End While
    End Sub

    ' Monthly time series (.tmp, .ppt, .ddh): header with the year type at 33-35; data lines with
    ' year 1-4, ID 6-17 and twelve 8-wide values from 18 in year-type order (CYR Jan-Dec, WYR
    ' Oct-Sep, IYR Nov-Oct). Kept by "ID|calendar year" with the values in months 1-12.
    Private Function ReadMonthly(ByVal fname As String) As Dictionary(Of String, Single())
        Dim d As New Dictionary(Of String, Single())
        Dim lines As List(Of String) = DataLines(fname)
        Dim first As Integer = 1
        Select Case UCase(Trim(Mid(lines(0), 33, 3)))
            Case "WYR" : first = 10
            Case "IYR" : first = 11
        End Select
        For i As Integer = 1 To lines.Count - 1
            Dim s As String = lines(i)
            If Len(RTrim(s)) < 18 Then Continue For
            Dim yr As Integer = CInt(Val(Mid(s, 1, 4)))
            For c As Integer = 1 To 12
                Dim m As Integer = ((first - 1 + c - 1) Mod 12) + 1
                Dim key As String = Trim(Mid(s, 6, 12)) & "|" & If(first > 1 And m >= first, yr - 1, yr)
                If Not d.ContainsKey(key) Then
                    d(key) = New Single(12) {}
                    For j As Integer = 1 To 12 : d(key)(j) = Missing : Next
                End If
                d(key)(m) = Val(Mid(s, 18 + 8 * (c - 1), 8))
            Next
        Next
        Return d
    End Function

    Private Function Monthly(ByVal d As Dictionary(Of String, Single()), ByVal id As String, ByVal yr As Integer, ByVal m As Integer) As Single
        Dim v() As Single = Nothing
        If d Is Nothing OrElse Not d.TryGetValue(id & "|" & yr, v) Then Return Missing
        Return v(m)
    End Function

    ' Crop characteristics: name 1-30, planting month 38-43 and day 44-49, harvest month 50-55 and
    ' day 56-61. Kept as the season's first and last day of the year.
    Private Sub ReadCch(ByVal fname As String)
        For Each s As String In DataLines(fname, True)
            Dim pm As Integer = CInt(Val(Mid(s, 38, 6))), pd As Integer = CInt(Val(Mid(s, 44, 6)))
            Dim hm As Integer = CInt(Val(Mid(s, 50, 6))), hd As Integer = CInt(Val(Mid(s, 56, 6)))
            If pm < 1 Or pm > 12 Or hm < 1 Or hm > 12 Then Continue For
            Seasons(UCase(Trim(Mid(s, 1, 30)))) = New Integer() {New DateTime(2001, pm, Math.Max(1, Math.Min(pd, DateTime.DaysInMonth(2001, pm)))).DayOfYear, New DateTime(2001, hm, Math.Max(1, Math.Min(hd, DateTime.DaysInMonth(2001, hm)))).DayOfYear}
        Next
    End Sub

    ' Crop coefficient curves. After the "#" lines come a title and the crop count; then for each
    ' crop a name line and its (x, k) pairs, which may run over lines.
    ' .kbc name line: "<n> <crop name> Day|Percent <method>", then 25 day pairs or 21 percent pairs.
    ' .kpm name line: "<n> <crop name>", then 33 pairs for alfalfa, 11 for grass, 22 for others.
    ' The .kpm x values are taken as percent of the season when the leading increasing run of them
    ' ends at 100 or less, else as day of year; pairs after that run are not used.
    Private Sub ReadCurves(ByVal fname As String, ByVal kbc As Boolean)
        Dim lines As List(Of String) = DataLines(fname, True)
        Dim cv As Curve = Nothing
        Dim need As Integer = 0
        Dim nums As New List(Of Single)
        For i As Integer = 2 To lines.Count - 1
            Dim w() As String = Words(lines(i).Replace(",", " "))
            If need = 0 Then
                cv = New Curve
                Dim last As Integer = w.Length - 1
                If kbc Then
                    last = Array.IndexOf(w, "Day")
                    cv.ByDay = last > 0
                    If last < 0 Then last = Array.IndexOf(w, "Percent")
                    If last < 2 Then Throw New InputProblem("crop line without Day or Percent in " & fname & ": " & lines(i))
                    last -= 1
                    need = If(cv.ByDay, 25, 21)
                Else
                    Select Case LCase(Left(If(w.Length > 1, w(1), ""), 5))
                        Case "alfal" : need = 33
                        Case "grass" : need = 11
                        Case Else : need = 22
                    End Select
                End If
                cv.Name = String.Join(" ", w, 1, Math.Max(0, last))
                nums.Clear()
                Continue For
            End If
            For Each t As String In w
                nums.Add(Val(t))
            Next
            If nums.Count >= 2 * need Then
                For j As Integer = 0 To need - 1
                    If Not kbc And j > 0 AndAlso nums(2 * j) <= cv.X(j - 1) Then Exit For
                    cv.X.Add(nums(2 * j))
                    cv.K.Add(nums(2 * j + 1))
                Next
                If Not kbc Then cv.ByDay = cv.X(cv.X.Count - 1) > 100
                Curves(UCase(cv.Name)) = cv
                need = 0
            End If
        Next
        If need > 0 Then Throw New InputProblem(fname & " ends inside the curve of " & cv.Name)
    End Sub

    ' Crop distribution: header, then for each year and structure a record (year 1-4, ID 6-35,
    ' total acres 36-45, crop count 46-55) followed by crop lines that start with a blank (crop
    ' 6-35, fraction 36-45, acres 46-55; blank acres = fraction * total).
    Private Sub ReadCds(ByVal fname As String)
        Dim lines As List(Of String) = DataLines(fname, True)
        Dim cur As List(Of CropArea) = Nothing
        Dim total As Single
        For i As Integer = 1 To lines.Count - 1
            Dim s As String = lines(i)
            If Left(s, 1) <> " " Then
                cur = New List(Of CropArea)
                total = Val(Mid(s, 36, 10))
                Plantings(Trim(Mid(s, 6, 30)) & "|" & CInt(Val(Mid(s, 1, 4)))) = cur
            ElseIf cur IsNot Nothing Then
                Dim a As Single = If(Trim(Mid(s, 46, 10)) = "", Val(Mid(s, 36, 10)) * total, Val(Mid(s, 46, 10)))
                cur.Add(New CropArea With {.Crop = Trim(Mid(s, 6, 30)), .Acres = a})
            End If
        Next
    End Sub

    ' Irrigation parameters: year 1-4, ID 6-17, canal, flood and sprinkler efficiency 18-35
    ' (fraction, or percent when above 1). New layout (80 or more columns): acres of SW flood,
    ' SW sprinkler, SW+GW flood, SW+GW sprinkler 36-67, maximum pumping 68-79 (AF/month). Old
    ' layout: SW+GW acres 36-43 and their sprinkler part 44-51, pumping 52-63, total acres 68-74.
    Private Sub ReadIpy(ByVal fname As String)
        Dim lines As List(Of String) = DataLines(fname, True)
        For i As Integer = 1 To lines.Count - 1
            Dim s As String = lines(i)
            Dim p As New IrrParm
            p.CanalEff = Eff(Mid(s, 18, 6))
            p.FloodEff = Eff(Mid(s, 24, 6))
            p.SprEff = Eff(Mid(s, 30, 6))
            If Len(RTrim(s)) >= 80 Then
                For c As Integer = 0 To 3 : p.Area(c) = Val(Mid(s, 36 + 8 * c, 8)) : Next
                p.MaxPump = Val(Mid(s, 68, 12))
            Else
                Dim gw As Single = Val(Mid(s, 36, 8)), gwSpr As Single = Val(Mid(s, 44, 8))
                p.Area(0) = Math.Max(0, Val(Mid(s, 68, 7)) - gw)
                p.Area(2) = Math.Max(0, gw - gwSpr)
                p.Area(3) = gwSpr
                p.MaxPump = Val(Mid(s, 52, 12))
            End If
            Ipy(Trim(Mid(s, 6, 12)) & "|" & CInt(Val(Mid(s, 1, 4)))) = p
        Next
    End Sub

    Private Function Eff(ByVal s As String) As Single
        Dim v As Single = Val(s)
        Return If(v > 1, v / 100, v)
    End Function

    '---------------------------------------------------------------------------------------------
    ' Computation
    '---------------------------------------------------------------------------------------------

    ' Percent of the year's daylight hours in each month at a latitude (degrees): each day's length
    ' from the sun's declination, N = 24 / pi * acos(-tan(lat) * tan(decl)), summed by month.
    Private Function DaylightPercents(ByVal lat As Double) As Double()
        Dim pct(12) As Double, year As Double = 0
        For d As Integer = 1 To 365
            Dim decl As Double = 23.45 * Math.PI / 180 * Math.Sin(2 * Math.PI * (284 + d) / 365)
            Dim x As Double = -Math.Tan(lat * Math.PI / 180) * Math.Tan(decl)
            Dim hours As Double = 24 / Math.PI * Math.Acos(Math.Max(-1, Math.Min(1, x)))
            pct(New DateTime(2001, 1, 1).AddDays(d - 1).Month) += hours
            year += hours
        Next
        For m As Integer = 1 To 12 : pct(m) = 100 * pct(m) / year : Next
        Return pct
    End Function

    ' A structure's monthly temperature or precipitation: the weighted mean over its stations that
    ' have a value. Temperature is moved by the adjustment (F per 1000 ft of the structure above
    ' the station); precipitation is multiplied by its factor (0 or blank = 1).
    Private Function Climate(ByVal st As Struc, ByVal temperature As Boolean, ByVal yr As Integer, ByVal m As Integer) As Single
        Dim sum As Double = 0, wsum As Double = 0
        For j As Integer = 0 To st.WtID.Count - 1
            Dim v As Single = Monthly(If(temperature, Tmp, Ppt), st.WtID(j), yr, m)
            Dim w As Single = If(temperature, st.TmpWt(j), st.PptWt(j))
            If v <= Missing Or w <= 0 Then Continue For
            If temperature Then
                Dim sta As Station = Nothing
                If Stations.TryGetValue(st.WtID(j), sta) Then v += st.OroTmp(j) * (st.Elev - sta.Elev) / 1000
            ElseIf st.OroPpt(j) > 0 Then
                v *= st.OroPpt(j)
            End If
            sum += w * v
            wsum += w
        Next
        Return If(wsum > 0, CSng(sum / wsum), Missing)
    End Function

    ' A crop's coefficient in month m, read at the 15th. Out of its season (planting to harvest in
    ' the .cch, the whole year if it has none there) the crop uses no water.
    Private Function CropK(ByVal crop As String, ByVal m As Integer) As Single
        Dim cv As Curve = Nothing
        If Not Curves.TryGetValue(UCase(crop), cv) Then
            Warn("crop " & crop & " has no coefficient curve; its acreage uses no water")
            Return 0
        End If
        Dim doy As Integer = New DateTime(2001, m, 15).DayOfYear
        Dim plant As Integer = 1, harvest As Integer = 365, d As Integer = doy
        Dim sn() As Integer = Nothing
        If Seasons.TryGetValue(UCase(crop), sn) Then plant = sn(0) : harvest = sn(1)
        If harvest < plant Then harvest += 365
        If d < plant Then d += 365
        If d > harvest Then Return 0
        If cv.ByDay Then Return cv.At(doy)
        Return cv.At(100.0 * (d - plant) / Math.Max(1, harvest - plant))
    End Function

    ' Per structure, year and month: f = t * p / 100 (t mean temperature F, p percent of the year's
    ' daylight hours), the acreage-weighted crop coefficient Kc, CU = Kc * f (inches), effective
    ' precipitation = the precipitation up to CU when iprec > 0 (else none), irrigation water
    ' requirement IWR = CU - effective precipitation; volumes = depth * acres / 12.
    Private Sub Compute()
        Reading = "the computation"
        ReDim Results(Strucs.Count - 1, EndYr - BegYr, 12)
        For s As Integer = 0 To Strucs.Count - 1
            Dim st As Struc = Strucs(s)
            Dim gaps As Integer = 0
            For y As Integer = BegYr To EndYr
                Dim crops As List(Of CropArea) = Nothing
                If Not Plantings.TryGetValue(st.ID & "|" & y, crops) Then
                    Warn("structure " & st.ID & " has no crop distribution for " & y & "; no acreage that year")
                    crops = New List(Of CropArea)
                End If
                For m As Integer = 1 To 12
                    Dim r As New MonthResult
                    r.Temp = Climate(st, True, y, m)
                    r.Precip = If(Ppt Is Nothing, 0, Climate(st, False, y, m))
                    If r.Temp <= Missing Then gaps += 1 : r.Temp = 0
                    If r.Precip <= Missing Then gaps += 1 : r.Precip = 0
                    r.DayPct = st.DayPct(m)
                    r.F = Math.Max(0, r.Temp * r.DayPct / 100)
                    Dim ka As Double = 0
                    For Each c As CropArea In crops
                        r.Acres += c.Acres
                        ka += c.Acres * CropK(c.Crop, m)
                    Next
                    If r.Acres > 0 Then r.Kc = ka / r.Acres
                    r.CUin = r.Kc * r.F
                    If IPrec > 0 Then r.PeIn = Math.Min(r.Precip, r.CUin)
                    r.CU = r.CUin * r.Acres / 12
                    r.Pe = r.PeIn * r.Acres / 12
                    r.IWR = r.CU - r.Pe
                    If IWatSup > 0 Then Budget(st, y, m, r)
                    Results(s, y - BegYr, m) = r
                Next
            Next
            If gaps > 0 Then Warn("structure " & st.ID & ": " & gaps & " station month values missing (taken as 0)")
        Next
    End Sub

    ' Water budget of one structure-month. The diversion (.ddh) loses (1 - canal efficiency) on the
    ' way; the farm delivery is shared among the four land categories by their .ipy acres, as is the
    ' IWR. A category's CU from surface water is its delivery times its application efficiency
    ' (flood or sprinkler), up to its IWR. With iwatsup = 4 the SW+GW categories pump the rest, up
    ' to the maximum pumping for the month. Shortage = IWR - CU supplied; the diversion not
    ' consumed goes back (canal and farm losses).
    Private Sub Budget(ByVal st As Struc, ByVal y As Integer, ByVal m As Integer, ByVal r As MonthResult)
        r.Div = Math.Max(0, Monthly(Ddh, st.ID, y, m))
        Dim p As IrrParm = Nothing
        If Not Ipy.TryGetValue(st.ID & "|" & y, p) Then
            Warn("structure " & st.ID & " has no irrigation parameters for " & y & "; efficiencies taken as 1")
            p = New IrrParm
        End If
        r.Farm = r.Div * p.CanalEff
        r.CanalLoss = r.Div - r.Farm
        Dim tot As Single = p.Area(0) + p.Area(1) + p.Area(2) + p.Area(3)
        Dim pumpLeft As Single = p.MaxPump
        For c As Integer = 0 To 3
            Dim share As Single = If(tot > 0, p.Area(c) / tot, If(c = 0, 1, 0))
            Dim e As Single = If(c Mod 2 = 0, p.FloodEff, p.SprEff)
            r.CatIWR(c) = r.IWR * share
            r.CatSW(c) = Math.Min(r.CatIWR(c), r.Farm * share * e)
            If IWatSup = 4 And c >= 2 And e > 0 Then
                Dim pump As Single = Math.Min(pumpLeft, (r.CatIWR(c) - r.CatSW(c)) / e)
                pumpLeft -= pump
                r.Pump += pump
                r.CatGW(c) = pump * e
            End If
            r.CUsw += r.CatSW(c)
            r.CUgw += r.CatGW(c)
        Next
        r.Shortage = r.IWR - r.CUsw - r.CUgw
        r.NonCons = r.Div - r.CUsw
    End Sub

    '---------------------------------------------------------------------------------------------
    ' Outputs
    '---------------------------------------------------------------------------------------------
    Private Sub WriteOutputs()
        WriteSum()
        WriteCU(If(IOption = 1, ".obc", ".opm"))
        If IWatSup > 0 Then
            WriteDwb()
            Write4wb()
            WriteSwb()
        End If
        WriteBD1()
        Note(" " & Strucs.Count & " structures, " & BegYr & " - " & EndYr)
    End Sub

    Private Function Open(ByVal ext As String) As StreamWriter
        Reading = BaseName & ext
        Note(" Writing " & Reading)
        Dim w As New StreamWriter(Reading)
        w.WriteLine(" StateCU stand-in - scenario " & BaseName)
        For Each t As String In Titles : w.WriteLine(" " & t) : Next
        w.WriteLine()
        Return w
    End Function

    ' The inputs as read: options, files, stations, structures, crops, acreage and supply.
    Private Sub WriteSum()
        Using w As StreamWriter = Open(".sum")
            w.WriteLine(" INPUT SUMMARY")
            w.WriteLine(" Period " & BegYr & " - " & EndYr)
            w.WriteLine(" ioption (CU method)        " & IOption & If(IOption = 1, " Blaney-Criddle", " Penman-Monteith (estimated here with the monthly Blaney-Criddle f factor)"))
            w.WriteLine(" iprec (effective precip)   " & IPrec)
            w.WriteLine(" iclim (scenario type)      " & IClim & If(IClim = 0, " climate station scenario", " structure scenario"))
            w.WriteLine(" iwatsup (water supply)     " & IWatSup)
            w.WriteLine(" inpsum (summary detail)    " & InpSum)
            w.WriteLine(" iout1 (output level)       " & IOut1 & If(S4WBStrID <> "", " structure " & S4WBStrID, ""))
            w.WriteLine()
            w.WriteLine(" Input files")
            For Each k As String In Files.Keys
                w.WriteLine("   " & k.PadRight(5) & Files(k))
            Next
            w.WriteLine()
            w.WriteLine(" Climate stations: " & Stations.Count)
            w.WriteLine("   ID            Name                       Lat      Elev")
            For Each st As Station In Stations.Values
                w.WriteLine("   " & st.ID.PadRight(12) & "  " & st.Name.PadRight(24) & N(st.Lat, 2, 7) & N(st.Elev, 1, 10))
            Next
            w.WriteLine()
            w.WriteLine(" Structures: " & Strucs.Count)
            For Each st As Struc In Strucs
                w.WriteLine("   " & st.ID.PadRight(12) & "  " & st.Name.PadRight(24) & N(st.Lat, 2, 7) & N(st.Elev, 1, 10) & "  AWC" & N(st.AWC, 4, 8))
                For j As Integer = 0 To st.WtID.Count - 1
                    w.WriteLine("      station " & st.WtID(j).PadRight(12) & " temp wt" & N(st.TmpWt(j), 2, 6) & "  precip wt" & N(st.PptWt(j), 2, 6) & "  temp adj" & N(st.OroTmp(j), 2, 7) & "  precip factor" & N(st.OroPpt(j), 2, 6))
                Next
            Next
            w.WriteLine()
            w.WriteLine(" Crop coefficient curves: " & Curves.Count)
            For Each cv As Curve In Curves.Values
                Dim sn() As Integer = Nothing
                Dim season As String = If(Seasons.TryGetValue(UCase(cv.Name), sn), "season day " & sn(0) & " - " & sn(1), "no season in the crop characteristics (whole year)")
                w.WriteLine("   " & cv.Name.PadRight(30) & If(cv.ByDay, " by day of year, ", " by percent of season, ") & cv.X.Count & " points, " & season)
            Next
            w.WriteLine()
            w.WriteLine(" Crop acreage (acres)")
            For Each st As Struc In Strucs
                For y As Integer = BegYr To EndYr
                    Dim crops As List(Of CropArea) = Nothing
                    If Not Plantings.TryGetValue(st.ID & "|" & y, crops) Then Continue For
                    For Each c As CropArea In crops
                        w.WriteLine("   " & st.ID.PadRight(12) & y.ToString().PadLeft(6) & "  " & c.Crop.PadRight(30) & N(c.Acres, 1))
                    Next
                Next
            Next
            If IWatSup > 0 Then
                w.WriteLine()
                w.WriteLine(" Water supply: efficiencies (canal, flood, sprinkler), acres (SW flood, SW sprinkler, SW+GW flood, SW+GW sprinkler), max pumping, diversion total (AF)")
                For Each st As Struc In Strucs
                    For y As Integer = BegYr To EndYr
                        Dim p As IrrParm = Nothing
                        Dim div As Double = 0
                        For m As Integer = 1 To 12 : div += Math.Max(0, Monthly(Ddh, st.ID, y, m)) : Next
                        If Not Ipy.TryGetValue(st.ID & "|" & y, p) Then p = New IrrParm
                        w.WriteLine("   " & st.ID.PadRight(12) & y.ToString().PadLeft(6) & N(p.CanalEff, 2, 6) & N(p.FloodEff, 2, 6) & N(p.SprEff, 2, 6) & N(p.Area(0), 1) & N(p.Area(1), 1) & N(p.Area(2), 1) & N(p.Area(3), 1) & N(p.MaxPump, 1) & N(div, 1))
                    Next
                Next
            End If
        End Using
    End Sub

    ' Detailed CU by structure, year and month, with the year's totals.
    Private Sub WriteCU(ByVal ext As String)
        Using w As StreamWriter = Open(ext)
            w.WriteLine(" MONTHLY CONSUMPTIVE USE: f = t * p / 100, CU = Kc * f, IWR = CU - effective precipitation")
            For s As Integer = 0 To Strucs.Count - 1
                Dim st As Struc = Strucs(s)
                For y As Integer = BegYr To EndYr
                    w.WriteLine()
                    w.WriteLine(" Structure " & st.ID & "  " & st.Name & "   Year " & y & "   Acres " & N(Results(s, y - BegYr, 1).Acres, 1, 0))
                    w.WriteLine(" Month   Temp(F)  Daylt(%)    f (in)        Kc   CU (in) Prcp (in) EPcp (in)  IWR (in)   CU (AF)  IWR (AF)")
                    Dim t(9) As Double
                    For m As Integer = 1 To 12
                        Dim r As MonthResult = Results(s, y - BegYr, m)
                        w.WriteLine(" " & MonthNames(m) & "  " & N(r.Temp, 2) & N(r.DayPct, 2) & N(r.F, 2) & N(r.Kc, 3) & N(r.CUin, 2) & N(r.Precip, 2) & N(r.PeIn, 2) & N(r.CUin - r.PeIn, 2) & N(r.CU, 1) & N(r.IWR, 1))
                        t(0) += r.Temp / 12 : t(1) += r.DayPct : t(2) += r.F : t(4) += r.CUin : t(5) += r.Precip
                        t(6) += r.PeIn : t(7) += r.CUin - r.PeIn : t(8) += r.CU : t(9) += r.IWR
                    Next
                    w.WriteLine(" Year  " & N(t(0), 2) & N(t(1), 2) & N(t(2), 2) & Space(10) & N(t(4), 2) & N(t(5), 2) & N(t(6), 2) & N(t(7), 2) & N(t(8), 1) & N(t(9), 1))
                Next
            Next
        End Using
    End Sub

    ' Detailed water budget by structure, year and month (AF).
    Private Sub WriteDwb()
        Using w As StreamWriter = Open(".dwb")
            w.WriteLine(" DETAILED WATER BUDGET (acre-feet)")
            For s As Integer = 0 To Strucs.Count - 1
                For y As Integer = BegYr To EndYr
                    w.WriteLine()
                    w.WriteLine(" Structure " & Strucs(s).ID & "  " & Strucs(s).Name & "   Year " & y)
                    w.WriteLine(" Month   Diversn CanalLoss  FarmDlvy       IWR   CU (SW)   Pumping   CU (GW)  Shortage NonConsmd")
                    Dim t(8) As Double
                    For m As Integer = 1 To 12
                        Dim r As MonthResult = Results(s, y - BegYr, m)
                        Dim v() As Double = {r.Div, r.CanalLoss, r.Farm, r.IWR, r.CUsw, r.Pump, r.CUgw, r.Shortage, r.NonCons}
                        w.WriteLine(BudgetLine(MonthNames(m), v, t))
                    Next
                    w.WriteLine(BudgetLine("Year", t, Nothing))
                Next
            Next
        End Using
    End Sub

    ' One line of values (1 decimal), added into the totals when given.
    Private Function BudgetLine(ByVal label As String, ByVal v() As Double, ByVal t() As Double) As String
        Dim s As String = " " & label.PadRight(6)
        For i As Integer = 0 To v.Length - 1
            s &= N(v(i), 1)
            If t IsNot Nothing Then t(i) += v(i)
        Next
        Return s
    End Function

    ' Water budget by the four land categories (AF); with iout1 = 4 and a structure named in the
    ' control file, that structure only.
    Private Sub Write4wb()
        Using w As StreamWriter = Open(".4wb")
            w.WriteLine(" WATER BUDGET BY LAND CATEGORY (acre-feet)")
            For s As Integer = 0 To Strucs.Count - 1
                If S4WBStrID <> "" And Strucs(s).ID <> S4WBStrID Then Continue For
                For y As Integer = BegYr To EndYr
                    w.WriteLine()
                    w.WriteLine(" Structure " & Strucs(s).ID & "  " & Strucs(s).Name & "   Year " & y)
                    w.WriteLine(" Month  Category                IWR   CU (SW)   CU (GW)  Shortage")
                    Dim t(3, 3) As Double
                    For m As Integer = 1 To 12
                        Dim r As MonthResult = Results(s, y - BegYr, m)
                        For c As Integer = 0 To 3
                            Dim v() As Double = {r.CatIWR(c), r.CatSW(c), r.CatGW(c), r.CatIWR(c) - r.CatSW(c) - r.CatGW(c)}
                            w.WriteLine(" " & MonthNames(m) & "    " & Category(c).PadRight(16) & N(v(0), 1) & N(v(1), 1) & N(v(2), 1) & N(v(3), 1))
                            For i As Integer = 0 To 3 : t(c, i) += v(i) : Next
                        Next
                    Next
                    For c As Integer = 0 To 3
                        w.WriteLine(" Year   " & Category(c).PadRight(16) & N(t(c, 0), 1) & N(t(c, 1), 1) & N(t(c, 2), 1) & N(t(c, 3), 1))
                    Next
                Next
            Next
        End Using
    End Sub

    ' Scenario water budget: all structures together, by year and month (AF).
    Private Sub WriteSwb()
        Using w As StreamWriter = Open(".swb")
            w.WriteLine(" SCENARIO WATER BUDGET, all structures (acre-feet)")
            For y As Integer = BegYr To EndYr
                w.WriteLine()
                w.WriteLine(" Year " & y)
                w.WriteLine(" Month       IWR   Diversn CanalLoss   CU (SW)   Pumping   CU (GW)  Shortage NonConsmd")
                Dim t(7) As Double
                For m As Integer = 1 To 12
                    Dim v(7) As Double
                    For s As Integer = 0 To Strucs.Count - 1
                        Dim r As MonthResult = Results(s, y - BegYr, m)
                        Dim one() As Double = {r.IWR, r.Div, r.CanalLoss, r.CUsw, r.Pump, r.CUgw, r.Shortage, r.NonCons}
                        For i As Integer = 0 To 7 : v(i) += one(i) : Next
                    Next
                    w.WriteLine(BudgetLine(MonthNames(m), v, t))
                Next
                w.WriteLine(BudgetLine("Year", t, Nothing))
            Next
        End Using
    End Sub

    ' Binary time series for the GUI's report generator, little-endian, no padding:
    ' five int32 (structures, time steps, structure variables, time-series variables, steps per
    ' year); per structure variable: type byte, int32 length, 24-byte name, int32 in-report flag,
    ' 60-byte header; per time-series variable: type byte, int32 length, 24-byte name, int32
    ' in-report flag, 10-byte units; then the structure values, structure by structure; then the
    ' time series: structure by structure, step by step (years, months Jan-Dec), each variable in
    ' turn. I = int32, R = float32, C = <length> bytes padded with blanks.
    Private Sub WriteBD1()
        Reading = BaseName & ".BD1"
        Note(" Writing " & Reading)
        ' The time-series names are those of the GUI's list of model output names
        ' (output_parameter_tokens), so its reports find them.
        Dim names As New List(Of String)(New String() {"Total Irrigated Acreage", "Temperature", "Precipitation", "Potential Crop ET", "Effective Precip", "Irrigation Water Reqt"})
        Dim units As New List(Of String)(New String() {"ACRES", "DEGF", "INCHES", "ACFT", "ACFT", "ACFT"})
        If IWatSup > 0 Then
            names.AddRange(New String() {"River Diversion", "Farm Headgate Delivery", "SW to CU", "GW Diversion", "GW CU", "CU Shortage", "SW_Non_Consumed"})
            For i As Integer = 1 To 7 : units.Add("ACFT") : Next
        End If
        Using w As New BinaryWriter(File.Create(Reading))
            w.Write(CInt(Strucs.Count))
            w.Write(CInt((EndYr - BegYr + 1) * 12))
            w.Write(CInt(2))
            w.Write(CInt(4 + names.Count))
            w.Write(CInt(12))
            PutVar(w, "C", 12, "Structure ID", 1) : PutText(w, "Structure ID", 60)
            PutVar(w, "C", 24, "Structure Name", 1) : PutText(w, "Structure Name", 60)
            PutVar(w, "I", 4, "Year", 0) : PutText(w, "", 10)
            PutVar(w, "I", 4, "Month Index", 0) : PutText(w, "", 10)
            PutVar(w, "C", 3, "Month Name", 0) : PutText(w, "", 10)
            PutVar(w, "I", 4, "Structure Index", 0) : PutText(w, "", 10)
            For i As Integer = 0 To names.Count - 1
                PutVar(w, "R", 4, names(i), 1) : PutText(w, units(i), 10)
            Next
            For Each st As Struc In Strucs
                PutText(w, st.ID, 12)
                PutText(w, st.Name, 24)
            Next
            For s As Integer = 0 To Strucs.Count - 1
                For y As Integer = BegYr To EndYr
                    For m As Integer = 1 To 12
                        Dim r As MonthResult = Results(s, y - BegYr, m)
                        w.Write(CInt(y))
                        w.Write(CInt(m))
                        PutText(w, MonthNames(m), 3)
                        w.Write(CInt(s + 1))
                        Dim v() As Single = {r.Acres, r.Temp, r.Precip, r.CU, r.Pe, r.IWR, r.Div, r.Farm, r.CUsw, r.Pump, r.CUgw, r.Shortage, r.NonCons}
                        For i As Integer = 0 To names.Count - 1 : w.Write(v(i)) : Next
                    Next
                Next
            Next
        End Using
    End Sub

    Private Sub PutVar(ByVal w As BinaryWriter, ByVal type As String, ByVal length As Integer, ByVal name As String, ByVal inReport As Integer)
        w.Write(CByte(Asc(type)))
        w.Write(length)
        PutText(w, name, 24)
        w.Write(inReport)
    End Sub

    Private Sub PutText(ByVal w As BinaryWriter, ByVal s As String, ByVal length As Integer)
        For Each ch As Char In Left(s & Space(length), length)
            w.Write(CByte(AscW(ch) And 255))
        Next
    End Sub

End Module
