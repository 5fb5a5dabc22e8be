' Reads regime text files into clsRegime records held in the shared cRGM array, and keeps a
' registry of named variables whose values each regime stores as a list of user fields. LoadRegime
' and LoadRegimeFromTemp read the lines, CreateNewRegime appends a regime set up by SetupREG, and
' LoadRegimeFile sorts the lines by "*" topic markers into data rows, run info, headers and
' variables, then marks repeated-age rows and fills default variable values. A variable is
' addressed by its index in GlobalVars, and each regime's iFieldIndex maps that index to the
' newest cUserField entry, so AddGlobalVar must widen iFieldIndex in every loaded regime.
' GetVolumes then interpolates per-species log volumes at fixed age steps. Option Compare Text
' makes string "=" and Select Case comparisons here ignore case, but not .NET methods such as
' EndsWith.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Module modRegime
    ''' <summary>
    ''' Registry of variable names; an entry's position is the GlobalID used by all value functions
    ''' and the slot in each regime's iFieldIndex. Entries are only appended, so positions stay
    ''' stable.
    ''' </summary>
    Friend GlobalVars() As clsVar = {}

    Enum eFileType
        none
        Regime
        Economics
        HeaderForm
        ActivityForm = 3
        HelpForm
    End Enum
    Friend ExtFileName() As String = {"", ".rgm", ".eco", ".txt", ".txt", ".txt"}

    ''' <summary>
    ''' Parser state for LoadRegimeFile: a "*" line sets it, and it decides where the following
    ''' lines go until the next marker.
    ''' </summary>
    Enum eFileTopic
        None = 0
        Plotsy = 60

        datAppType = 1
        datHeader = 2
        datInfo = 3
        datColID = 4
        datData = 5
        datViewInfo = 6
        datXAxisColID = 7

        colHeader = 10
        colColumn = 11
        colGroup = 12

        styColor = 20
        styFont = 21
        styLineType = 22

        layBorder = 30
        layHeader = 31
        layFooter = 32
        layGraph = 33
        layLegend = 34
        layTable = 35

        grpGraph = 40
        grpSeries = 41
        grpHeadFoot = 42
        grpAxis = 43
        grpNotes = 44

        regProduct = 50
        regData = 51
        regVars = 52
        regActivities = 53
        regShortHeader = 54
        regJobs = 55
    End Enum

    ''' <summary>
    ''' Registers the fixed variables and keeps their indexes in the gid fields; until it runs they
    ''' stay -1, which the value functions treat as no variable, returning "" or doing nothing.
    ''' AddGlobalVar appends without checking names.
    ''' </summary>
    Friend Sub AddGlobalVars()
        gidGYModel = AddGlobalVar("GYModel")
        gidRegionCode = AddGlobalVar("RegionCode")
        gidDistrictCode = AddGlobalVar("DistrictCode")
        gidBEC = AddGlobalVar("BEC")
        gidSlope = AddGlobalVar("Slope")
        gidArea = AddGlobalVar("Area")
        gidAgeCurrent = AddGlobalVar("AgeCurrent")
        gidAgeHarvest = AddGlobalVar("AgeHarvest")
        gidUNFCCC = AddGlobalVar("UNFCCC")
        gidDistHistoric = AddGlobalVar("DistHistoric")
        gidDistRecent = AddGlobalVar("DistRecent")
        gidPrescription = AddGlobalVar("Prescription")
        gidSPU = AddGlobalVar("SPU")
        gidRegenMeth = AddGlobalVar("RegenMethod")
    End Sub

    ''' <summary>
    ''' Marks rows of cEconData around a repeated age: PreCT is the row before, PostCT the row that
    ''' repeats its age, CT a later row with that same age.
    ''' </summary>
    Enum eCTType
        none
        PreCT
        PostCT
        CT
    End Enum

    Friend gidGYModel As Integer = -1
    Friend gidRegionCode As Integer = -1
    Friend gidDistrictCode As Integer = -1
    Friend gidBEC As Integer = -1
    Friend gidSlope As Integer = -1
    Friend gidArea As Integer = -1
    Friend gidAgeCurrent As Integer = -1
    Friend gidAgeHarvest As Integer = -1

    Friend gidUNFCCC As Integer = -1
    Friend gidDistHistoric As Integer = -1
    Friend gidDistRecent As Integer = -1
    Friend gidPrescription As Integer = -1
    Friend gidSPU As Integer = -1
    Friend gidRegenMeth As Integer = -1

    ''' <summary>
    ''' A registered variable; addRegimeValue matches incoming values against the id of each lst
    ''' item to store the item index and its text.
    ''' </summary>
    Public Class clsVar
        Friend Name As String
        Friend lst() As clsLstItm = {}
    End Class

    Public Class clsProductGroup
        Friend Name As String
        Friend LinkName As String
        Friend LinkUnit As String
        Friend cProdSpec() As clsProdSpec = {}
    End Class

    Public Class clsProdSpec
        Friend Species As String
        Friend SpeciesID As Integer
        Friend cSubType() As clsSubType = {}
    End Class

    Public Class clsSubType
        Friend ProductType As String
        Friend ProductTypeID As Integer
        Friend SubType As String
        Friend SubTypeID As Integer
        Friend VolUnit As String
        Friend Volume() As Double = {}
    End Class

    ''' <summary>
    ''' One numeric row of the regData topic: tab columns 0 to 9 fill the named fields, columns from
    ''' 10 on fill LogVolBySpec in the order of cSpecCode.
    ''' </summary>
    Public Class clsEconData
        Friend eCT As eCTType = eCTType.none
        Friend CTid As Integer = -1
        Friend ID As Double
        Friend YearSinceDisturbance As Double
        Friend Height As Double
        Friend VolGross As Double
        Friend VolMerch As Double
        Friend StemsGross As Double
        Friend StemsMerch As Double
        Friend VptGross As Double
        Friend VptMerch As Double
        Friend LRF As Double
        Friend LogVolBySpec() As Double = {}
    End Class

    Public Class clsProductType
        Friend Name As String
        Friend SubType() As clsSubTypeValue = {}
        Friend ValueYear As Integer
        Friend Unit As String
    End Class

    Public Class clsSubTypeValue
        Friend Name As String
        Friend Value() As Double = {}
    End Class

    Public Class clsActivity
        Friend ActivityTemplateName As String
        Friend Year As Integer
        Friend Checked As Boolean
        Friend MethodName As String
        Friend CalculatedRate As Double
    End Class
    ''' <summary>
    ''' One stored value of a variable in a regime; new values are appended rather than overwritten,
    ''' and the regime's iFieldIndex points at the newest.
    ''' </summary>
    Public Class clsUserField
        Friend InputName As String
        Friend GlobalID As Integer
        Friend Value As String
        Friend Desc As String
        Friend ID As Integer
        Friend CreatedOn As DateTime
        Friend ColID As Integer = -1
        Friend RowID As Integer = -1
        Friend nxtFieldID As Integer
        Friend prvFieldID As Integer
        Friend GYLocked As Boolean
        Friend Ident As String
    End Class

    Public Class clsRegime
        Friend GYModel As String = ""
        Friend filename As String
        Friend path As String
        Friend curProductID As Integer = -1
        Friend curEconDataID As Integer = -1

        Friend cProductGroups() As clsProductGroup = {}

        Friend cEconData() As clsEconData = {}
        Friend cSpecCode() As String = {}

        ''' <summary>
        ''' First dimension has one entry per JobSections item, second one entry per numeric jobs
        ''' line, since ReDim Preserve can only grow the last dimension.
        ''' </summary>
        Friend JobData(,) As Double = New Double(-1, -1) {}
        Friend JobSections() As String = {} 'the "sections" of allowable jobs

        Friend cActivities() As clsActivity = {}
        ''' <summary>
        ''' One slot per GlobalVars entry, holding the cUserField index of that variable's current
        ''' value, or -1 when it has none.
        ''' </summary>
        Friend iFieldIndex() As Integer = {}
        Friend cUserField() As clsUserField = {}

        Friend AppType As String
        Friend View As String
        Friend Header As String
        Friend ShortHeader As String = ""

        Friend Data() As String = {}
        Friend RunInfo() As String = {}
        ''' <summary>
        ''' Raw lines of topics that are kept but not parsed, including their "*" marker lines, in
        ''' file order.
        ''' </summary>
        Friend PlotsyNone() As String = {}
    End Class

    ''' <summary>
    ''' Accepts only names ending in ".rgm" (case-sensitive, as EndsWith ignores Option Compare
    ''' Text), strips it and re-adds it, so "a.rgm" reads path &amp; "a.rgm"; path is concatenated
    ''' directly and must end with a separator. Returns the new index in cRGM, or -1 with no regime
    ''' created if the name or read fails.
    ''' </summary>
    Friend Function LoadRegime(ByVal path As String, ByVal Filename As String) As Integer
        Dim strMsg As String
        If Filename.EndsWith(".rgm") Then
            Filename = Filename.Substring(0, Filename.Length - 4)
        Else
            Return -1
        End If
        Dim Lnes() As String
        Try
            'error with loading text because of different encoding
            Lnes = File.ReadAllLines(path & Filename & ".rgm", Encoding.GetEncoding(28591))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return -1
        End Try

        Dim rgm As clsRegime = Nothing
        Dim rgmIdx As Integer = CreateNewRegime(rgm)

        rgm.filename = Filename & ".rgm"
        rgm.path = path

        strMsg = LoadRegimeFile(rgm, Lnes)
        ' Parse problems are only shown; the regime stays in cRGM and its index is returned.
        ShowLoadErrors(path & Filename & ".rgm", strMsg)
        Return rgmIdx
    End Function
    ''' <summary>
    ''' Takes Filename as is, with no extension check, and retries the read on any exception until
    ''' it succeeds or 10 seconds have passed since the first attempt; the attempts run back to back
    ''' with no wait.
    ''' </summary>
    Friend Function LoadRegimeFromTemp(ByVal path As String, ByVal Filename As String) As Integer
        Dim strMsg As String
        Dim Lnes() As String
        Dim StartTime As DateTime = Now
        Do
            Try
                'error with loading text because of different encoding
                Lnes = File.ReadAllLines(path & Filename, Encoding.GetEncoding(28591))
                Exit Do
            Catch ex As Exception
                If (Now - StartTime).TotalSeconds > 10 Then
                    MessageBox.Show("File was not readable after 10 seconds" & vbCrLf & ex.Message)
                    Return -1
                End If
            End Try
        Loop

        Dim rgm As clsRegime = Nothing
        Dim rgmIdx As Integer = CreateNewRegime(rgm)
        rgm.filename = Filename
        rgm.path = path

        strMsg = LoadRegimeFile(rgm, Lnes)
        ShowLoadErrors(path & Filename, strMsg)
        Return rgmIdx
    End Function

    ''' <summary>
    ''' Shows what LoadRegimeFile reported for the file, if anything.
    ''' </summary>
    Private Sub ShowLoadErrors(ByVal filePath As String, ByVal strMsg As String)
        If strMsg <> "" Then
            MessageBox.Show("The following errors occured opening the Data Source: " & vbCrLf & filePath & vbCrLf & vbCrLf & strMsg, "Error Opening Data Source", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Grows cRGM by one, puts a new regime in the last slot, hands it back through rgm and returns
    ''' its index. SetupREG sizes its iFieldIndex to the current GlobalVars count.
    ''' </summary>
    Private Function CreateNewRegime(ByRef rgm As clsRegime) As Integer
        ReDim Preserve cRGM(cRGM.GetUpperBound(0) + 1)
        cRGM(cRGM.GetUpperBound(0)) = New clsRegime
        rgm = cRGM(cRGM.GetUpperBound(0))
        SetupREG(rgm)
        Return cRGM.GetUpperBound(0)
    End Function

    ''' <summary>
    ''' Clears only the arrays listed below and ShortHeader; cEconData, cUserField, cSpecCode and
    ''' Header are appended to, so callers pass a regime fresh from CreateNewRegime. Returns the
    ''' collected error text, empty when every topic marker was known.
    ''' </summary>
    Friend Function LoadRegimeFile(ByRef rgm As clsRegime, ByRef Lnes() As String) As String
        Dim crt As eFileTopic
        Dim strRET As String = ""
        Dim ProductStart As Integer = -1

        ' Track the row with the highest VolMerch per year of age; e.g. rows (age 50, 200) and
        ' (80, 400) give 4.0 and 5.0, so AgeMaxValue ends as 80 and becomes the default
        ' AgeHarvest.
        Dim ColMaxValue As Double = 0
        Dim AgeMaxValue As Integer = 0

        With rgm
            .cProductGroups = {}
            .Data = {}
            .RunInfo = {}
            .PlotsyNone = {}

            .ShortHeader = ""

            For i As Integer = 0 To Lnes.GetUpperBound(0)
                Dim sl As String = Lnes(i).Trim()
                ' Inside the header topic, blank lines are kept as line breaks and only trailing
                ' spaces are cut, so indentation survives; elsewhere lines are fully trimmed and
                ' blanks skipped.
                If crt = eFileTopic.datHeader Then
                    If sl = "" Then
                        .Header &= vbCrLf
                        Continue For
                    Else
                        sl = Lnes(i).TrimEnd()
                    End If
                End If
                If sl = "" Then Continue For

                ' A leading "'" marks a comment line, "*" a topic marker, anything else a line of
                ' the current topic; crt starts at None, so lines before any marker are dropped.
                Select Case sl.Substring(0, 1)
                    Case "'"
                        Continue For
                    Case "*"
                        ' Markers match regardless of case under Option Compare Text; an unknown
                        ' marker is reported and its lines are ignored until the next marker.
                        Select Case sl
                            Case "*AppType" : crt = eFileTopic.None
                            Case "*XAxisColID" : crt = eFileTopic.datXAxisColID
                            Case "*Run" : crt = eFileTopic.datInfo
                            Case "*Header" : crt = eFileTopic.datHeader
                            Case "*ShortHeader" : crt = eFileTopic.regShortHeader
                            Case "*Data" : crt = eFileTopic.datData
                            Case "*ColID" : crt = eFileTopic.datColID
                            Case "*View" : crt = eFileTopic.None

                                'Not used with Tipsy Files 
                            Case "*Graph", "*Series", "*HeadFoot", "*Notes", "*Axis", "*Columns"
                                crt = eFileTopic.Plotsy
                            Case "*colours", "*fonts", "*linetypes"
                                crt = eFileTopic.Plotsy

                            Case "*Product" : crt = eFileTopic.None : ProductStart = 0
                            Case "*FansierData", "*EconomistData"
                                crt = eFileTopic.regData
                            Case "*FansierVars", "*EconomistVars" : crt = eFileTopic.regVars

                            Case "*Activities" : crt = eFileTopic.None '"Activities" is no longer used
                            Case "*JobsData" : crt = eFileTopic.None
                            Case Else
                                strRET &= "TOPIC not found:" & sl & vbCrLf
                                crt = eFileTopic.None
                        End Select

                        ' For kept topics the marker line itself is stored too, so PlotsyNone
                        ' keeps each section with its heading.
                        Select Case crt
                            Case eFileTopic.Plotsy, eFileTopic.datColID, eFileTopic.datXAxisColID
                                ReDim Preserve .PlotsyNone(.PlotsyNone.GetUpperBound(0) + 1)
                                .PlotsyNone(.PlotsyNone.GetUpperBound(0)) = sl
                        End Select

                    Case Else
                        Select Case crt
                            Case eFileTopic.Plotsy, eFileTopic.datColID, eFileTopic.datXAxisColID
                                ReDim Preserve .PlotsyNone(.PlotsyNone.GetUpperBound(0) + 1)
                                .PlotsyNone(.PlotsyNone.GetUpperBound(0)) = sl
                            Case eFileTopic.datData
                                ReDim Preserve .Data(.Data.GetUpperBound(0) + 1)
                                .Data(.Data.GetUpperBound(0)) = sl
                            Case eFileTopic.regActivities
                                'no longer used
                            Case eFileTopic.regShortHeader
                                .ShortHeader &= sl & vbCrLf
                            ' A "#" line names the sections from column 1 on and resets JobData to
                            ' no lines; each numeric line then adds one column of costs. E.g.
                            ' "#\tA\tB" gives JobSections {A, B}, and "1\t5\t7" adds JobData(0, n)
                            ' = 5 and JobData(1, n) = 7.
                            Case eFileTopic.regJobs
                                Dim splitLine() As String = sl.Split(vbTab)
                                'A "sections" line has the "#" character in it.  Following
                                ' lines give the actual job cost (of performing that contact)
                                ' in dollars per unit
                                If splitLine(0).StartsWith("#") Then
                                    ReDim .JobSections(splitLine.GetUpperBound(0) - 1)
                                    ReDim .JobData(.JobSections.GetUpperBound(0), -1)
                                    For j As Integer = 0 To .JobSections.GetUpperBound(0)
                                        .JobSections(j) = splitLine(j + 1)
                                    Next
                                End If
                                ' Skips the "#" line and any other non-numeric first column; a
                                ' numeric line needs at least as many cost columns as sections or
                                ' the index fails.
                                If IsNumeric(splitLine(0)) = False Then
                                    Continue For
                                End If
                                'goes across a line and spits out dollars per unit for each contact
                                ReDim Preserve .JobData(.JobData.GetUpperBound(0), .JobData.GetUpperBound(1) + 1)
                                For j As Integer = 0 To .JobSections.GetUpperBound(0)
                                    .JobData(j, .JobData.GetUpperBound(1)) = CDbl(splitLine(j + 1))
                                Next
                            ' Lines with fewer than ten tab columns are skipped. A "#" line sets
                            ' the species codes from column 10 on, e.g. 13 columns give three
                            ' codes from columns 10 to 12; numeric lines become rows.
                            Case eFileTopic.regData
                                Dim splitLine() As String = sl.Split(vbTab)
                                If splitLine.GetUpperBound(0) < 9 Then
                                    Continue For
                                End If
                                If splitLine(0).StartsWith("#") Then 'builds an array of species from the "#"
                                    ReDim .cSpecCode(splitLine.GetUpperBound(0) - 10)
                                    For j As Integer = 0 To .cSpecCode.GetUpperBound(0)
                                        .cSpecCode(j) = splitLine(10 + j).Trim
                                    Next
                                End If
                                If IsNumeric(splitLine(0)) = False Then 'the "#" is not numeric so returns nothing after it builds the array
                                    Continue For
                                End If


                                ' Rows are appended in file order; GetVolumes and the cut marking
                                ' below rely on that order being by age.
                                ReDim Preserve .cEconData(.cEconData.GetUpperBound(0) + 1)
                                .cEconData(.cEconData.GetUpperBound(0)) = New clsEconData

                                With .cEconData(.cEconData.GetUpperBound(0))
                                    .eCT = eCTType.none
                                    .ID = CDbl(splitLine(0))
                                    .YearSinceDisturbance = CDbl(splitLine(1))
                                    .Height = CDbl(splitLine(2))
                                    .VolGross = CDbl(splitLine(3))
                                    .VolMerch = CDbl(splitLine(4))
                                    .StemsGross = CDbl(splitLine(5))
                                    .StemsMerch = CDbl(splitLine(6))
                                    .VptGross = CDbl(splitLine(7))
                                    .VptMerch = CDbl(splitLine(8))
                                    .LRF = CDbl(splitLine(9))
                                    ' Age-0 rows are left out of the maximum to avoid dividing by
                                    ' zero.
                                    If .YearSinceDisturbance > 0 Then
                                        If ColMaxValue < .VolMerch / .YearSinceDisturbance Then
                                            ColMaxValue = .VolMerch / .YearSinceDisturbance
                                            AgeMaxValue = CInt(.YearSinceDisturbance)
                                        End If
                                    End If
                                End With
                                ' LogVolBySpec is sized to the species from the latest "#" line;
                                ' missing or non-numeric columns become 0, and with no earlier "#"
                                ' line no volumes are kept.
                                ReDim Preserve .cEconData(.cEconData.GetUpperBound(0)).LogVolBySpec(.cSpecCode.GetUpperBound(0))
                                For j As Integer = 0 To .cSpecCode.GetUpperBound(0)
                                    .cEconData(.cEconData.GetUpperBound(0)).LogVolBySpec(j) = 0
                                    If splitLine.GetUpperBound(0) >= 10 + j Then
                                        If IsNumeric(splitLine(10 + j)) = True Then
                                            .cEconData(.cEconData.GetUpperBound(0)).LogVolBySpec(j) = CDbl(splitLine(10 + j))
                                        End If
                                    End If
                                Next
                            ' Only lines with exactly two tab columns count; the name is looked up
                            ' or registered by GetGlobalID. An Area of 0 (also "0.0", as CDbl
                            ' compares the number) is stored as "1.0".
                            Case eFileTopic.regVars
                                Dim lin() As String = sl.Split(vbTab)
                                If lin.GetUpperBound(0) = 1 Then
                                    If String.Compare(lin(0), "area", True) = 0 AndAlso IsNumeric(lin(1)) AndAlso CDbl(lin(1)) = 0 Then
                                        addRegimeValue(rgm, lin(0), "1.0", "")
                                    Else
                                        addRegimeValue(rgm, lin(0), lin(1), "")
                                    End If
                                End If
                            Case eFileTopic.regProduct

                            Case eFileTopic.datInfo
                                ReDim Preserve .RunInfo(.RunInfo.GetUpperBound(0) + 1)
                                ' "Name: a: b" is stored as "Name|a|b", each part trimmed.
                                Dim lin() As String = sl.Split(":")
                                .RunInfo(.RunInfo.GetUpperBound(0)) = lin(0).Trim
                                For j As Integer = 1 To lin.GetUpperBound(0)
                                    .RunInfo(.RunInfo.GetUpperBound(0)) &= "|" & lin(j).Trim
                                Next
                            Case eFileTopic.datHeader
                                .Header &= sl & vbCrLf
                        End Select
                End Select
            Next
            ' A row whose age is not above the previous one (difference under 0.0001, decreases
            ' included) becomes PostCT and the previous row PreCT; then the last later row with
            ' the same age, searched from the end, becomes CT and its index is kept in CTid. Rows
            ' already marked are not examined again.
            For i As Integer = 1 To .cEconData.GetUpperBound(0)

                If .cEconData(i).eCT = eCTType.none AndAlso .cEconData(i).YearSinceDisturbance - .cEconData(i - 1).YearSinceDisturbance < 0.0001 Then
                    .cEconData(i).eCT = eCTType.PostCT
                    .cEconData(i).CTid = -1
                    .cEconData(i - 1).eCT = eCTType.PreCT
                    For j As Integer = .cEconData.GetUpperBound(0) To i + 1 Step -1
                        If Math.Abs(.cEconData(i).YearSinceDisturbance - .cEconData(j).YearSinceDisturbance) < 0.0001 Then
                            .cEconData(j).eCT = eCTType.CT
                            .cEconData(i).CTid = j
                            Exit For
                        End If
                    Next
                End If

            Next
        End With
        ' Defaults are applied after parsing, only to variables that the file gave no value.
        If GetUserValue(rgm, gidAgeCurrent) = "" Then addRegimeValue(rgm, gidAgeCurrent, "0", "0")
        ' AgeHarvest defaults to the age of highest mean annual merchantable volume, or 0 when no
        ' row had positive age and volume.
        If GetUserValue(rgm, gidAgeHarvest) = "" Then addRegimeValue(rgm, gidAgeHarvest, AgeMaxValue.ToString, AgeMaxValue.ToString)
        ' The integer overload treats 0 as an index into the variable's lst, storing that item's
        ' id and text, so the list needs at least one item.
        If GetUserValue(rgm, gidRegenMeth) = "" Then addRegimeValue(rgm, gidRegenMeth, 0)

        Dim SPUname As String
        ' Region RCO gives 41 and otherwise the district decides, with any other value giving 42;
        ' e.g. region "rco" matches too, as comparisons ignore case.
        Select Case GetUserValue(rgm, gidRegionCode)
            Case "RCO"
                SPUname = "41"
            Case Else
                Select Case GetUserValue(rgm, gidDistrictCode)
                    Case "DSS"
                        SPUname = "40"
                    Case "DFN"
                        SPUname = "38"
                    Case "DPC"
                        SPUname = "39"
                    Case Else
                        SPUname = "42"
                End Select
        End Select

        ' Applied only when the file gave no SPU, so a file value always wins over the derived
        ' one.
        If GetUserValue(rgm, gidSPU) = "" Then addRegimeValue(rgm, gidSPU, SPUname, "")
        If GetUserValue(rgm, gidUNFCCC) = "" Then addRegimeValue(rgm, gidUNFCCC, 0)
        If GetUserValue(rgm, gidDistHistoric) = "" Then addRegimeValue(rgm, gidDistHistoric, 1)
        If GetUserValue(rgm, gidDistRecent) = "" Then addRegimeValue(rgm, gidDistRecent, 4)
        Return strRET
    End Function
    ''' <summary>
    ''' Sizes iFieldIndex to the GlobalVars count with every slot -1, so each registered variable
    ''' starts without a value; GetUserValue and addRegimeValue index it directly and need this done
    ''' first.
    ''' </summary>
    Friend Sub SetupREG(ByRef rgm As clsRegime)
        With rgm
            .filename = ""
            .path = ""
            ReDim .iFieldIndex(GlobalVars.GetUpperBound(0))
            For i As Integer = 0 To .iFieldIndex.GetUpperBound(0)
                .iFieldIndex(i) = -1
            Next
            ReDim .cSpecCode(-1)
            ReDim .cEconData(-1)
        End With
    End Sub


    ''' <summary>
    ''' Trims the name and compares ignoring case; returns the index, registers an unknown name when
    ''' CreateGlobalVal is True, or else returns -1.
    ''' </summary>
    Friend Function GetGlobalID(ByVal VarName As String, ByVal CreateGlobalVal As Boolean) As Integer
        VarName = VarName.Trim
        For i As Integer = 0 To GlobalVars.GetUpperBound(0)
            If String.Compare(GlobalVars(i).Name, VarName, True) = 0 Then
                Return i
            End If
        Next
        If CreateGlobalVal = True Then
            Return AddGlobalVar(VarName)
        End If

        Return -1
    End Function

    ''' <summary>
    ''' Returns "" both for an unregistered id and for a variable with no value, so those cases look
    ''' the same as a stored empty value.
    ''' </summary>
    Friend Function GetUserValue(ByRef Rgm As clsRegime, ByVal GlobalID As Integer) As String
        If GlobalID = -1 Then Return ""
        If Rgm.iFieldIndex(GlobalID) = -1 Then Return ""
        Return Rgm.cUserField(Rgm.iFieldIndex(GlobalID)).Value
    End Function

    ''' <summary>
    ''' The returned ID is the matched lst index, or -1 when the value matched no list item, the
    ''' variable has no value, or the id is unregistered.
    ''' </summary>
    Friend Function GetUserValueID(ByRef Rgm As clsRegime, ByVal GlobalID As Integer) As Integer
        If GlobalID = -1 Then Return -1
        If Rgm.iFieldIndex(GlobalID) = -1 Then Return -1
        Return Rgm.cUserField(Rgm.iFieldIndex(GlobalID)).ID
    End Function

    ''' <summary>
    ''' Appends a variable and widens iFieldIndex of every loaded regime with a -1 slot, keeping
    ''' indexes aligned; regimes created later get the full size from SetupREG.
    ''' </summary>
    Friend Function AddGlobalVar(ByVal VarName As String) As Integer
        Dim i As Integer = GlobalVars.GetUpperBound(0) + 1
        ReDim Preserve GlobalVars(i)
        GlobalVars(i) = New clsVar
        GlobalVars(i).Name = VarName.Trim
        ReDim GlobalVars(i).lst(-1)
        For r As Integer = 0 To cRGM.GetUpperBound(0)
            ReDim Preserve cRGM(r).iFieldIndex(i)
            cRGM(r).iFieldIndex(i) = -1
        Next
        Return i
    End Function

    ''' <summary>
    ''' Registers the name when it is new, so variables first seen in a file become global.
    ''' </summary>
    Friend Sub addRegimeValue(ByRef Rgm As clsRegime, ByVal VarName As String, ByVal strVal As String, ByVal strDesc As String)
        If Rgm Is Nothing Then
            Return
        End If
        Dim GlobalID As Integer = GetGlobalID(VarName, True)
        If GlobalID = -1 Then Return
        addRegimeValue(Rgm, GlobalID, strVal, strDesc)
    End Sub

    ''' <summary>
    ''' intID of -1 stores an empty value; any other value must be a valid index into the variable's
    ''' lst, whose id and text are stored.
    ''' </summary>
    Friend Sub addRegimeValue(ByRef Rgm As clsRegime, ByVal GlobalID As Integer, ByVal intID As Integer)
        If Rgm Is Nothing Then
            Return
        End If
        If GlobalID = -1 Then
            Return
        End If
        If intID = -1 Then
            addRegimeValue(Rgm, GlobalID, "", "")
        Else
            addRegimeValue(Rgm, GlobalID, GlobalVars(GlobalID).lst(intID).id, GlobalVars(GlobalID).lst(intID).text)
        End If
    End Sub

    ''' <summary>
    ''' Uses the value as its own description.
    ''' </summary>
    Friend Sub addRegimeValue(ByRef Rgm As clsRegime, ByVal GlobalID As Integer, ByVal strVal As String)
        If Rgm Is Nothing Then
            Return
        End If
        If GlobalID = -1 Then Return

        addRegimeValue(Rgm, GlobalID, strVal, strVal)
    End Sub

    ''' <summary>
    ''' An equal current value (ignoring case) leaves everything as is; otherwise a new field is
    ''' appended and iFieldIndex repointed, with older fields left in cUserField. A value matching a
    ''' lst id takes the list's spelling, text and index, e.g. "y" against ids "Y","N" stores "Y"
    ''' with ID 0.
    ''' </summary>
    Friend Sub addRegimeValue(ByRef Rgm As clsRegime, ByVal GlobalID As Integer, ByVal strVal As String, ByVal strDesc As String)
        If Rgm Is Nothing Then Return
        If GlobalID = -1 Then Return
        If Rgm.iFieldIndex(GlobalID) <> -1 Then
            If Rgm.cUserField(Rgm.iFieldIndex(GlobalID)).Value = strVal Then
                Return
            End If
        End If

        ReDim Preserve Rgm.cUserField(Rgm.cUserField.GetUpperBound(0) + 1)
        Rgm.cUserField(Rgm.cUserField.GetUpperBound(0)) = New clsUserField
        Rgm.iFieldIndex(GlobalID) = Rgm.cUserField.GetUpperBound(0)
        With Rgm.cUserField(Rgm.cUserField.GetUpperBound(0))

            .CreatedOn = Now
            .GlobalID = GlobalID
            .nxtFieldID = -1
            .InputName = GlobalVars(GlobalID).Name
            .prvFieldID = -1
            .ID = -1
            .Value = strVal
            .Desc = strDesc

            For i As Integer = 0 To GlobalVars(GlobalID).lst.GetUpperBound(0)
                If String.Compare(strVal, GlobalVars(GlobalID).lst(i).id, True) = 0 Then
                    .ID = i
                    .Value = GlobalVars(GlobalID).lst(i).id
                    .Desc = GlobalVars(GlobalID).lst(i).text
                    Exit For
                End If
            Next
            ' Each stored change is logged with the regime's file name.
            AddLog(Rgm.filename & "  " & .InputName & " = " & .Value, False)
        End With
    End Sub

    ''' <summary>
    ''' Fills vols with one row per age from AgeStep to AgeMax by AgeStep and one column per
    ''' species, e.g. 200 and 10 give 20 rows for ages 10 to 200. Rows must be sorted by age; for
    ''' exact age matches the first such row is used.
    ''' </summary>
    Friend Sub GetVolumes(ByVal rgm As clsRegime, ByRef vols As Double(,), Optional ByVal AgeMax As Integer = 200, Optional ByVal AgeStep As Integer = 10)
        Dim fctr As Double = 1
        ' Counts the steps first so vols can be sized once; j ends as the last row index.
        Dim j As Integer = -1
        For age As Integer = AgeStep To AgeMax Step AgeStep
            j += 1
        Next
        ReDim vols(j, rgm.cSpecCode.GetUpperBound(0))

        j = -1
        For age As Integer = AgeStep To AgeMax Step AgeStep
            j += 1
            ' Starts at the last row, so ages past the data keep the last row's volumes with fctr
            ' 1.
            Dim prvTU As Integer = rgm.cEconData.GetUpperBound(0)
            fctr = 1
            For i As Integer = 0 To rgm.cEconData.GetUpperBound(0)
                ' Between rows at ages 40 and 60 with volumes 100 and 160, age 50 gives prvTU at
                ' the age-40 row, fctr (50-40)/(60-40) = 0.5 and volume 130. Before the first row
                ' prvTU is -1 and growth starts from 0: age 10 against a first row at 20 with 80
                ' gives 40.
                If rgm.cEconData(i).YearSinceDisturbance = age Then
                    prvTU = i
                    Exit For
                ElseIf rgm.cEconData(i).YearSinceDisturbance > age Then
                    prvTU = i - 1
                    If i = 0 Then
                        fctr = age / rgm.cEconData(i).YearSinceDisturbance
                    Else
                        fctr = (age - rgm.cEconData(i - 1).YearSinceDisturbance) / (rgm.cEconData(i).YearSinceDisturbance - rgm.cEconData(i - 1).YearSinceDisturbance)
                    End If
                    Exit For
                End If
            Next
            For spec As Integer = 0 To rgm.cSpecCode.GetUpperBound(0)
                vols(j, spec) = 0
                If prvTU >= 0 Then vols(j, spec) = rgm.cEconData(prvTU).LogVolBySpec(spec)
                ' fctr is below 1 only when the age fell strictly between two rows, so prvTU + 1
                ' is then always a row; with no rows at all every volume stays 0.
                If fctr < 1 Then
                    vols(j, spec) += (rgm.cEconData(prvTU + 1).LogVolBySpec(spec) - vols(j, spec)) * fctr
                End If
            Next

        Next
    End Sub

End Module
