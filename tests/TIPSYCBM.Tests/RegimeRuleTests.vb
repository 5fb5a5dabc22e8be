''' <summary>
''' The rules that reading and editing regimes rest on, run on the program's UI thread because
''' they log to its window.
''' </summary>
<Collection("Program")>
Public Class RegimeRuleTests
    Private ReadOnly p As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.p = p
    End Sub

    ''' <summary>
    ''' Builds a regime from lines given as a file's lines, on the UI thread. SetupREG must run
    ''' before LoadRegimeFile. The regime is not added to cRGM.
    ''' </summary>
    Private Function Load(ByVal ParamArray lines() As String) As clsRegime
        Return p.OnUI(Function()
                          Dim rgm As New clsRegime
                          SetupREG(rgm)
                          ' The header holds what LoadRegimeFile returns, for the tests to read.
                          rgm.Header = LoadRegimeFile(rgm, lines)
                          Return rgm
                      End Function)
    End Function

    ''' <summary>
    ''' Gives ten fixed fields under SpeciesRow's first ten columns, with merch in the VM column,
    ''' and then the log volumes under FDC. For example, Row(20, 10, 5) gives 1, 20, 1, 1, 10, five
    ''' 1s, and then 5.
    ''' </summary>
    Private Shared Function Row(ByVal age As Integer, ByVal merch As Integer, ByVal ParamArray logVolumes() As Integer) As String
        Return String.Join(vbTab, {"1", age.ToString(), "1", "1", merch.ToString(), "1", "1", "1", "1", "1"}.Concat(logVolumes.Select(Function(v) v.ToString())))
    End Function

    Private Const SpeciesRow As String = "#" & vbTab & "Age" & vbTab & "H" & vbTab & "VG" & vbTab & "VM" & vbTab & "SG" & vbTab & "SM" & vbTab & "PG" & vbTab & "PM" & vbTab & "LRF" & vbTab & "FDC"

    <Fact>
    Public Sub RepeatedAgesMarkAThinning()
        ' Three rows share age 40. The first, with merch 80, is expected as PreCT, the second as
        ' PostCT and the third as CT. Only the PostCT row, at index 2, points at the CT row's
        ' index 3, and the PreCT row has -1.
        Dim rgm As clsRegime = Load("*FansierData", SpeciesRow, Row(20, 10, 5), Row(40, 80, 40), Row(40, 50, 25), Row(40, 50, 25), Row(60, 90, 45))
        Assert.Equal({"none", "PreCT", "PostCT", "CT", "none"}, rgm.cEconData.Select(Function(d) d.eCT.ToString()))
        Assert.Equal(3, rgm.cEconData(2).CTid)
        Assert.Equal(-1, rgm.cEconData(1).CTid)
    End Sub

    <Fact>
    Public Sub DefaultsFollowTheData()
        ' An unknown topic is reported in the header rather than stopping the load. An area of 0
        ' in the file is expected to give the default 1.0, as if it were missing.
        Dim rgm As clsRegime = Load("*Bogus", "*FansierVars", "Area" & vbTab & "0", "*FansierData", SpeciesRow, Row(0, 0, 0), Row(30, 60, 30), Row(60, 200, 100), Row(90, 300, 150))
        Assert.Equal("1.0", GetUserValue(rgm, gidArea))
        Assert.Equal("60", GetUserValue(rgm, gidAgeHarvest))
        Assert.Equal("0", GetUserValue(rgm, gidAgeCurrent))
        Assert.Equal("P", GetUserValue(rgm, gidRegenMeth))
        Assert.Equal("0", GetUserValue(rgm, gidUNFCCC))
        Assert.Equal("Wildfire", GetUserValue(rgm, gidDistHistoric))
        Assert.Equal("Clearcut harvest", GetUserValue(rgm, gidDistRecent))
        Assert.Equal("TOPIC not found:*Bogus" & vbCrLf, rgm.Header)
    End Sub

    <Fact>
    Public Sub ValuesFromTheFileStandOverTheDefaults()
        Dim rgm As clsRegime = Load("*FansierVars", "AgeCurrent" & vbTab & "25", "AgeHarvest" & vbTab & "70", "RegenMethod" & vbTab & "N", "SPU" & vbTab & "39",
                                    "DistRecent" & vbTab & "Partial cut", "*FansierData", SpeciesRow, Row(60, 200, 100))
        Assert.Equal({"25", "70", "N", "39", "Partial cut"}, {gidAgeCurrent, gidAgeHarvest, gidRegenMeth, gidSPU, gidDistRecent}.Select(Function(id) GetUserValue(rgm, id)))
    End Sub

    <Theory>
    <InlineData("RCO", "DSS", "41")>
    <InlineData("RNO", "DSS", "40")>
    <InlineData("", "DFN", "38")>
    <InlineData("", "DPC", "39")>
    <InlineData("", "", "42")>
    Public Sub SpatialUnitComesFromRegionThenDistrict(ByVal region As String, ByVal district As String, ByVal spu As String)
        ' With district DSS, region RCO gives 41 and RNO gives 40. With no region, DFN gives 38
        ' and DPC gives 39. With neither, the result is 42.
        Dim rgm As clsRegime = Load("*FansierVars", "RegionCode" & vbTab & region, "DistrictCode" & vbTab & district)
        Assert.Equal(spu, GetUserValue(rgm, gidSPU))
        ' The ID must index an SPU list item whose text starts with "British Columbia", which is
        ' 16 characters.
        Assert.Equal("British Columbia", p.OnUI(Function() GlobalVars(gidSPU).lst(GetUserValueID(rgm, gidSPU)).text).Substring(0, 16))
    End Sub

    <Fact>
    Public Sub VolumesAreInterpolatedBetweenRowsAndHeldPastTheLast()
        Dim rgm As clsRegime = Load("*FansierData", SpeciesRow, Row(20, 1, 50), Row(30, 1, 110))
        ' v starts as Nothing and comes back filled, so GetVolumes sizes the array itself.
        Dim v(,) As Double = Nothing
        GetVolumes(rgm, v, 40, 5)
        ' Column 0 is the FDC volume (50, then 110), not merch. The ages step by 5 up to 40, which
        ' gives 8 entries. Age 5 gives 50×5/20 = 12.5, so volume rises from 0 at age 0. Age 25
        ' lies halfway between 50 and 110, giving 80. From age 30 on, the volume is held at 110.
        Assert.Equal({12.5, 25, 37.5, 50, 80, 110, 110, 110}, Enumerable.Range(0, 8).Select(Function(i) v(i, 0)))
    End Sub

    <Fact>
    Public Sub ValuesMatchListItemsWithoutCase()
        Dim rgm As clsRegime = Load()
        Dim fields As Integer = rgm.cUserField.Length
        ' A value that matches a list item in any case is stored with the list's spelling and that
        ' item's index, 2.
        p.OnUI(Sub() addRegimeValue(rgm, gidDistRecent, "partial CUT"))
        Assert.Equal(2, GetUserValueID(rgm, gidDistRecent))
        Assert.Equal("Partial cut", GetUserValue(rgm, gidDistRecent))
        p.OnUI(Sub() addRegimeValue(rgm, gidDistRecent, "PARTIAL cut"))
        ' The two adds together grow the fields by one, so adding the same field again replaces
        ' the value instead of appending one.
        Assert.Equal(fields + 1, rgm.cUserField.Length)
        p.OnUI(Sub() addRegimeValue(rgm, gidDistRecent, "Flood"))
        ' A value that matches no list item gets index -1.
        Assert.Equal(-1, GetUserValueID(rgm, gidDistRecent))
        ' The name-based overload ignores the padding around "Slope".
        p.OnUI(Sub() addRegimeValue(rgm, "  Slope ", "12", ""))
        Assert.Equal("12", GetUserValue(rgm, gidSlope))
    End Sub
End Class
