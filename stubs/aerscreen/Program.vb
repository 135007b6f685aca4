' STAND-IN for the US-EPA screening model (aerscreen.exe and the programs it drives: aermod,
' aermap, makemet, aersurface, bpipprm), which is not rebuilt here. It reads the answers that the
' program prepares, in their order, from standard input and writes, into its working folder, the
' files the program shows, computed from those answers with a plain ground-level Gaussian plume
' estimate of its own (no plume rise, no terrain data).
Imports System.Globalization
Imports System.IO

Module Program

    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly Answers As New List(Of String)

    ''' <summary>One meteorological case, as makemet would write it.</summary>
    Private Class MetCase
        Public Stable As Boolean
        Public T, WS, UStar, H0, WStar, VPTG, ZIC, ZIM, L As Double
        Public Hour As Integer
        Public ReadOnly Property DateCode As String
            Get
                Return "100101" & Hour.ToString("00")
            End Get
        End Property
    End Class

    ' answers
    Private Q, Hs, SigY0, SigZ0, XMin, XProbe, BaseElev, MinT, MaxT, MinWS, ZAnem As Double
    Private Albedo As Double = 0.2, Bowen As Double = 1, Z0 As Double = 0.1
    Private HB, LB, WB, AngB, DirS, DistS As Double
    Private bBuilding, bGeometry, bTerrain, bDebug As Boolean

    Private Function Ask() As String
        Dim s As String = Console.In.ReadLine()
        If s Is Nothing Then s = String.Empty
        Answers.Add(s)
        Return s.Trim().ToUpperInvariant()
    End Function

    Private Function AskNum() As Double
        Dim d As Double
        Double.TryParse(Ask(), NumberStyles.Float, Inv, d)
        Return d
    End Function

    Private Sub AskBuilding()
        ' used?, then existing BPIPPRM file (Y + path) or geometry (N + 6 values); asked twice
        bBuilding = (Ask() = "Y")
        If Not bBuilding Then Return
        If Ask() = "Y" Then
            ' The BPIPPRM file path is read and dropped, and bGeometry stays False, so this stub
            ' adds no building wake for that answer. AERSCREEN, by contrast, takes the building
            ' dimensions from that file.
            Ask()
            bGeometry = False
        Else
            bGeometry = True
            HB = AskNum() : LB = AskNum() : WB = AskNum() : AngB = AskNum() : DirS = AskNum() : DistS = AskNum()
        End If
    End Sub

    Sub Main()
        Ask()
        Dim sTitle As String = Answers(0)
        Ask() 'units (metric)
        Dim sType As String = Ask()
        Q = AskNum() : Hs = AskNum()
        Select Case sType
            Case "P", "S", "H" : AskNum() : AskNum() : Ask() : AskNum()
            Case "F" : AskNum() : AskNum()
            Case "A" : SigY0 = Math.Max(AskNum(), AskNum()) / 4.3 : SigZ0 = AskNum()
            Case "C" : SigY0 = 2 * AskNum() / 4.3 : SigZ0 = AskNum()
            Case "V" : SigY0 = AskNum() : SigZ0 = AskNum()
        End Select
        If Ask() = "U" Then AskNum()
        XMin = Math.Max(1, AskNum())
        If Ask() <> "1" Then AskNum() : Ask() : AskNum()
        Dim bPointLike As Boolean = "PSHF".Contains(sType)
        If bPointLike Then AskBuilding()
        bTerrain = (Ask() = "Y")
        XProbe = AskNum()
        Dim sRecFile As String = Nothing
        If Ask() = "Y" Then Ask() : sRecFile = Answers(Answers.Count - 1).Trim()
        If Ask() = "Y" Then AskNum()
        If Not bTerrain Then
            BaseElev = AskNum()
        Else
            BaseElev = AskNum()
            If Ask() = "UTM" Then Ask() : Ask() : Ask() Else Ask() : Ask()
            Ask()
        End If
        MinT = AskNum() : MaxT = AskNum() : MinWS = Math.Max(0.5, AskNum()) : ZAnem = Math.Max(1, AskNum())
        Select Case Ask()
            Case "1" : Albedo = AskNum() : Bowen = AskNum() : Z0 = AskNum()
            Case "2" : Ask() : Ask()
            Case "3" : Ask()
        End Select
        If Z0 <= 0 Then Z0 = 0.1
        Ask() 'u* adjustment
        If bPointLike Then
            Ask() 'inversion break-up fumigation
            If Ask() = "Y" Then AskNum() : AskNum()
            AskBuilding()
        End If
        bDebug = (Ask() = "Y")
        Ask()
        Dim sOut As String = Answers.Last.Trim()
        Ask()

        Dim sName As String = sOut.Substring(Math.Max(sOut.LastIndexOf("\"c), sOut.LastIndexOf("/"c)) + 1)
        If sName.Contains(".") Then sName = sName.Substring(0, sName.LastIndexOf("."c))

        Dim cases As List(Of MetCase) = MakeCases()
        Dim xs As List(Of Double) = Distances(sRecFile)
        WriteOutputs(sTitle, sType, sOut, sName, cases, xs)
        Console.WriteLine("AERSCREEN stand-in: " & Answers.Count & " answers read, " & xs.Count & " distances, " & cases.Count & " meteorological cases.")
    End Sub

    Private Function MakeCases() As List(Of MetCase)
        Dim cases As New List(Of MetCase)
        For Each bStable As Boolean In {False, True}
            ' This stub makes only eight hours: four wind speeds (1, 2, 4 and 8 times the minimum)
            ' for one unstable and one stable case. MAKEMET in AERSCREEN, by contrast, writes a
            ' matrix over many wind speeds and stability conditions.
            For Each f As Double In {1, 2, 4, 8}
                Dim c As New MetCase With {.Stable = bStable, .WS = MinWS * f, .Hour = cases.Count + 1}
                c.T = If(bStable, MinT, MaxT)
                c.UStar = 0.4 * c.WS / Math.Log(ZAnem / Z0)
                c.H0 = If(bStable, Math.Max(-50, -15 * c.UStar / 0.3), 0.9 * 400 * (1 - Albedo) / (1 + 1 / Math.Max(Bowen, 0.01)))
                c.ZIC = If(bStable, -999, 1000)
                c.ZIM = 2300 * c.UStar ^ 1.5
                c.WStar = If(bStable, -9, (9.81 / c.T * c.H0 / (1.2 * 1004) * c.ZIC) ^ (1 / 3))
                c.VPTG = If(bStable, 0.02, 0.01)
                c.L = -1.2 * 1004 * c.T * c.UStar ^ 3 / (0.4 * 9.81 * c.H0)
                cases.Add(c)
            Next
        Next
        Return cases
    End Function

    Private Function Distances(ByVal sRecFile As String) As List(Of Double)
        Dim xs As New List(Of Double)
        Dim x As Double = XMin
        Do While x <= XProbe
            xs.Add(x)
            x = If(x < 25, 25, x + 25)
        Loop
        If sRecFile IsNot Nothing AndAlso File.Exists(sRecFile) Then
            Dim lines() As String = File.ReadAllLines(sRecFile)
            Dim sUnits As String = lines(0).Substring(lines(0).IndexOf(":"c) + 1).Trim()
            Dim factor As Double = If(sUnits = "feet", 0.3048, If(sUnits = "kilometers", 1000, If(sUnits = "miles", 1609.344, 1)))
            For Each sLine As String In lines.Skip(1)
                Dim d As Double
                If Double.TryParse(sLine.Trim(), NumberStyles.Float, Inv, d) AndAlso d > 0 Then xs.Add(d * factor)
            Next
        End If
        xs.Sort()
        Return xs
    End Function

    ''' <summary>Ground-level centreline concentration (ug/m3) at x for one case and building wake.</summary>
    Private Function Conc(ByVal x As Double, ByVal c As MetCase, ByVal sigYW As Double, ByVal sigZW As Double) As Double
        Dim sy, sz As Double
        If c.Stable Then
            sy = 0.06 * x / Math.Sqrt(1 + 0.0001 * x) : sz = 0.03 * x / (1 + 0.0003 * x)
        Else
            sy = 0.16 * x / Math.Sqrt(1 + 0.0001 * x) : sz = 0.12 * x
        End If
        sy = Math.Sqrt(sy ^ 2 + SigY0 ^ 2 + sigYW ^ 2)
        sz = Math.Sqrt(sz ^ 2 + SigZ0 ^ 2 + sigZW ^ 2)
        Return Q * 1000000.0 / (Math.PI * c.WS * sy * sz) * Math.Exp(-Hs ^ 2 / (2 * sz ^ 2))
    End Function

    ''' <summary>Largest concentration over distances and cases for the wake of one flow sector.</summary>
    Private Sub SectorMax(ByVal sector As Double, ByVal cases As List(Of MetCase), ByVal xs As List(Of Double), ByRef pw As Double, ByRef pl As Double, ByRef xb As Double, ByRef cMax As Double, ByRef xMax As Double)
        pw = 0 : pl = 0 : xb = 0
        If bGeometry Then
            ' This stub derives projected width, projected length and the along-wind offset from
            ' the six geometry answers with plain rotation formulas. AERSCREEN, by contrast, has
            ' BPIPPRM compute the building dimensions for each sector.
            Dim a As Double = (sector - AngB) * Math.PI / 180
            pw = Math.Abs(LB * Math.Sin(a)) + Math.Abs(WB * Math.Cos(a))
            pl = Math.Abs(LB * Math.Cos(a)) + Math.Abs(WB * Math.Sin(a))
            xb = DistS * Math.Cos((sector - DirS) * Math.PI / 180)
        End If
        Dim bWake As Boolean = bGeometry AndAlso Hs < HB + 1.5 * Math.Min(HB, pw)
        cMax = 0 : xMax = 0
        For Each x As Double In xs
            For Each c As MetCase In cases
                Dim v As Double = Conc(x, c, If(bWake, 0.35 * pw, 0), If(bWake, 0.7 * HB, 0))
                If v > cMax Then cMax = v : xMax = x
            Next
        Next
    End Sub

    Private Function Met14(ByVal c As MetCase) As String
        Return String.Format(Inv, "{0,8:F2} {1,7:F3} {2,7:F3} {3,7:F3} {4,6:F0} {5,6:F0} {6,9:F1} {7,7:F3} {8,5:F2} {9,5:F2} {10,6:F2} {11,6:F1} {12,6:F1} {13,6:F1}",
                             c.H0, c.UStar, c.WStar, c.VPTG, c.ZIC, c.ZIM, c.L, Z0, Bowen, Albedo, c.WS, ZAnem, c.T, 2.0)
    End Function

    Private Sub WriteOutputs(ByVal sTitle As String, ByVal sType As String, ByVal sOut As String, ByVal sName As String, ByVal cases As List(Of MetCase), ByVal xs As List(Of Double))
        Dim bFlow As Boolean = bTerrain OrElse bBuilding
        ' flow sector analysis
        Dim flow As New List(Of String)
        Dim cFlowMax As Double = -1, flowMaxSector As Double = 0
        If bFlow Then
            flow.Add("                       FLOW SECTOR ANALYSIS")
            flow.Add(String.Empty)
            flow.Add("  Concentrations are the largest over the distances and meteorological cases.")
            flow.Add(String.Format(Inv, "  Source base elevation (m): {0:F2}", BaseElev))
            If bTerrain Then flow.Add("  Terrain: flat (no terrain data are read by this stand-in).")
            flow.Add(String.Empty)
            flow.Add(If(bTerrain, "  FLOW    MAX CONC     DIST", "  FLOW    BLDG HT  PROJ WID  PROJ LEN    XBADJ    MAX CONC     DIST"))
            flow.Add(If(bTerrain, "  SECTOR  (ug/m3)      (m)", "  SECTOR    (m)      (m)       (m)        (m)     (ug/m3)      (m)"))
            flow.Add("  -------------------------------------------------------------------")
            For sector As Integer = 10 To 360 Step 10
                Dim pw, pl, xb, cMax, xMax As Double
                SectorMax(sector, cases, xs, pw, pl, xb, cMax, xMax)
                If cMax > cFlowMax Then cFlowMax = cMax : flowMaxSector = sector
                If bTerrain Then
                    flow.Add(String.Format(Inv, "  {0,5}  {1,11:E4}  {2,8:F2}", sector, cMax, xMax))
                Else
                    flow.Add(String.Format(Inv, "  {0,5}  {1,8:F2} {2,9:F2} {3,9:F2} {4,9:F2}  {5,11:E4}  {6,8:F2}", sector, HB, pw, pl, xb, cMax, xMax))
                End If
            Next
        End If

        ' maximum concentration at each distance
        Dim maxRows As New List(Of String)
        Dim cBest As Double = -1, xBest As Double = 0
        Dim aermod As New List(Of String) From {"AERMOD stand-in: 1-HR concentrations (ug/m3) along the plume centreline", "  DISTANCE (m)   CONC (ug/m3)   CASE"}
        For Each x As Double In xs
            Dim cx As MetCase = cases(0), v As Double = -1
            For Each c As MetCase In cases
                Dim cv As Double = Conc(x, c, 0, 0)
                If cv > v Then v = cv : cx = c
            Next
            aermod.Add(String.Format(Inv, "  {0,12:F2}   {1,12:E4}   {2}", x, v, cx.DateCode))
            maxRows.Add(String.Format(Inv, "{0,12:E4} {1,10:F2} {2,8:F2}{3} {4,8} {5,3} {6,10} {7}", v, x, BaseElev,
                        If(bFlow, String.Format(Inv, " {0,5:F0}", flowMaxSector), String.Empty), If(cx.Stable, "Winter", "Summer"), "1", cx.DateCode, Met14(cx)))
            If v > cBest Then cBest = v : xBest = x
        Next
        Dim iBest As Integer = xs.IndexOf(xBest)
        For i As Integer = 0 To maxRows.Count - 1
            maxRows(i) = If(i = iBest, "*", " ") & maxRows(i)
        Next
        maxRows.Insert(0, "  CONC (ug/m3)  DIST (m) ELEV (m)" & If(bFlow, "  Flow", String.Empty) & "   SEASON  ZO       DATE       H0      U*      W*   DT/DZ  ZICNV  ZIMCH   M-O LEN      Z0 BOWEN ALBEDO REF WS  HT WS REF TA  HT TA")
        File.WriteAllLines(sName & "_max_conc_distance.txt", maxRows)

        ' summary
        Dim summary As New List(Of String) From {
            "AERSCREEN (stand-in) output", "Title: " & sTitle, "Source type: " & sType,
            String.Format(Inv, "Emission rate (g/s): {0}", Q), String.Format(Inv, "Release height (m): {0}", Hs),
            String.Format(Inv, "Distances from {0} to {1} m ({2} receptors)", XMin, XProbe, xs.Count), String.Empty,
            String.Format(Inv, "MAXIMUM 1-HOUR CONCENTRATION (ug/m3): {0:E4} at {1:F2} m", cBest, xBest), String.Empty,
            "  AVERAGING TIME   SCALING   CONC (ug/m3)"}
        For Each p As KeyValuePair(Of String, Double) In {New KeyValuePair(Of String, Double)("1-HOUR", 1), New KeyValuePair(Of String, Double)("3-HOUR", 1),
                New KeyValuePair(Of String, Double)("8-HOUR", 0.9), New KeyValuePair(Of String, Double)("24-HOUR", 0.6), New KeyValuePair(Of String, Double)("ANNUAL", 0.1)}
            summary.Add(String.Format(Inv, "  {0,-14}   {1,7:F2}   {2,12:E4}", p.Key, p.Value, cBest * p.Value))
        Next
        summary.Add(String.Empty)
        summary.AddRange(flow)
        File.WriteAllLines(sOut, summary)

        ' meteorology
        Dim sfc As New List(Of String) From {"   0.000N    0.000E   UA_ID: 99999  SF_ID: 99999  OS_ID:     VERSION: stand-in"}
        Dim pfl As New List(Of String)
        For Each c As MetCase In cases
            sfc.Add(String.Format(Inv, "10  1  1   1 {0,2} {1,6:F1} {2,6:F3} {3,6:F3} {4,6:F3} {5,5:F0} {6,5:F0} {7,8:F1} {8,7:F4} {9,6:F2} {10,6:F2} {11,7:F2} {12,6:F1} {13,6:F1} {14,6:F1} {15,6:F1}",
                        c.Hour, c.H0, c.UStar, c.WStar, c.VPTG, c.ZIC, c.ZIM, c.L, Z0, Bowen, Albedo, c.WS, 270.0, ZAnem, c.T, 2.0))
            pfl.Add(String.Format(Inv, "10 01 01 {0,2} {1,7:F1} 1 {2,7:F1} {3,7:F2} {4,7:F1} {5,7:F2} {6,7:F2}", c.Hour, ZAnem, 270.0, c.WS, c.T, -99.0, -99.0))
        Next
        File.WriteAllLines(sName & "_met.sfc", sfc)
        File.WriteAllLines(sName & "_met.pfl", pfl)

        File.WriteAllLines("aerscreen.inp", Answers)
        File.WriteAllLines("aermod.out", aermod)
        File.WriteAllLines("makemet.log", {"MAKEMET stand-in", String.Format(Inv, "{0} hours written to {1}_met.sfc and {1}_met.pfl", cases.Count, sName),
                           String.Format(Inv, "Temperatures {0} - {1} K, minimum wind speed {2} m/s, anemometer height {3} m", MinT, MaxT, MinWS, ZAnem),
                           String.Format(Inv, "Albedo {0}, Bowen ratio {1}, roughness {2} m", Albedo, Bowen, Z0)})
        If bTerrain Then
            Dim aermap As New List(Of String) From {"AERMAP stand-in", String.Format(Inv, "Source base elevation (m): {0:F2}", BaseElev), "Terrain files (demlist.txt):"}
            If File.Exists("demlist.txt") Then aermap.AddRange(File.ReadAllLines("demlist.txt"))
            File.WriteAllLines("aermap1.out", aermap)
        End If
        If bDebug Then
            Dim plt As New List(Of String) From {"* AERSCREEN stand-in plot file", "*         X             Y      AVERAGE CONC    ZELEV    ZHILL    ZFLAG    AVE     GRP      RANK    DATE"}
            For Each x As Double In xs
                Dim v As Double = cases.Max(Function(c) Conc(x, c, 0, 0))
                plt.Add(String.Format(Inv, "{0,14:F2} {1,13:F2} {2,14:E5} {3,8:F2} {4,8:F2} {5,8:F2}  1-HR    ALL      1ST     10010101", x, 0.0, v, BaseElev, BaseElev, 0.0))
            Next
            File.WriteAllLines("aerscreen.plt", plt)
        End If
        File.WriteAllLines("aerscreen.log", {"AERSCREEN stand-in log", "Title: " & sTitle, String.Format(Inv, "{0} answers read", Answers.Count),
                           String.Format(Inv, "{0} distances, {1} meteorological cases", xs.Count, cases.Count), "Output file: " & sOut})
    End Sub

End Module
