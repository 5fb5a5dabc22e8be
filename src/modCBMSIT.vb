' Turns the user's regimes into a CBM project database. LoadCBMdata first fills the shared
' GlobalVars pick lists from the template and default databases. CreateDB later reads the regimes
' in cRGM, builds a UserDataSet, a DefaultRows set and MappingOptions, and hands them to a
' CBMProjectWriter that runs on the thread trd. ShowStatus reads trd, status and writer, relays
' the writer's status text to the log and, once the thread has stopped, logs the saved file or
' starts toolbox.exe on it. Option Compare Text makes the VB = and <> comparisons here
' case-insensitive; String.StartsWith is not affected by it.
Option Compare Text

Imports System.Threading
Imports CBMSIT
Imports CBMSIT.Mapping
Imports CBMSIT.UserData

Imports CBMSIT.Controllers
Imports CBMSIT.ProjectCreation
Imports System.Text.RegularExpressions

Module modCBMSIT
    ''' <summary>
    ''' Same " - " separator that DEFAULT_SPU_NAMES puts between the admin and eco boundary names in
    ''' SPUName.
    ''' </summary>
    Friend Const delim As String = " - "
    Private trd As Threading.Thread
    ''' <summary>
    ''' status, writer and trd are set by CreateDB and read by ShowStatus, so ShowStatus must not
    ''' run before CreateDB has.
    ''' </summary>
    Private status As ProjectCreationStatus
    Private writer As CBMProjectWriter
    ''' <summary>
    ''' Full path of the project file being written; CreateDB sets it and ShowStatus reports or
    ''' opens it.
    ''' </summary>
    Private fileCbmDatabaseName As String = ""

    Private Const DEFAULTDISTTYPES As String = _
        "SELECT * FROM tblDisturbanceTypeDefault "

    Private Const DEFAULTSPECIESTYPES As String = _
        "SELECT * FROM tblSpeciesTypeDefault"

    Private Const DEFAULTNONFORESTTYPES_NAMES As String = _
        "SELECT tblAfforestationPreTypeDefault.PreTypeID, " & _
        "tblAfforestationPreTypeDefault.Name, " & _
        "tblAfforestationPreTypeDefault.Description " & _
        "FROM tblAfforestationPreTypeDefault"

    Private Const DEFAULT_SPU_NAMES As String = _
        "SELECT tblSPUDefault.SPUID as SPUID, " & _
        "[tblAdminBoundaryDefault]![AdminBoundaryName] & ' - ' & [tblEcoBoundaryDefault]![EcoBoundaryName] AS SPUName, " & _
        "tblAdminBoundaryDefault.AdminBoundaryName, " & _
        "tblEcoBoundaryDefault.EcoBoundaryName " & _
        "FROM tblEcoBoundaryDefault INNER JOIN (tblAdminBoundaryDefault INNER JOIN tblSPUDefault ON tblAdminBoundaryDefault.AdminBoundaryID = " & _
        " tblSPUDefault.AdminBoundaryID) ON tblEcoBoundaryDefault.EcoBoundaryID = tblSPUDefault.EcoBoundaryID ORDER BY [tblAdminBoundaryDefault]![AdminBoundaryName] & ' - ' & [tblEcoBoundaryDefault]![EcoBoundaryName]"

    Private Const DEFAULT_ADMIN_NAMES As String = _
        "SELECT tblAdminBoundaryDefault.AdminBoundaryID, " & _
        "tblAdminBoundaryDefault.AdminBoundaryName " & _
        "FROM tblAdminBoundaryDefault"

    Private Const DEFAULT_ECO_NAMES As String = _
        "SELECT * FROM tblEcoBoundaryDefault"

    Private Const DEFAULT_UNFCCC As String = _
        "SELECT * FROM tblUNFCCCLandClass"

    ''' <summary>
    ''' Index 0 is blank so that sClassifier(eClassifier.X) gives the classifier name for each enum
    ''' member; none has no classifier.
    ''' </summary>
    Private sClassifier() As String = {"", "Species", "Regime", "BEC", "RegenMethod", "SpatialUnit"}
    ''' <summary>
    ''' FillClassifiers adds the classifiers in this order without none, so
    ''' Data.Classifiers(eClassifier.X - 1) is classifier X, e.g. Regime (2) sits at list index 1.
    ''' </summary>
    Public Enum eClassifier
        none
        Species
        Regime
        BEC
        RegenMethod
        SpatialUnit
    End Enum

    ''' <summary>
    ''' Appends default pick-list entries to the GlobalVars lists: UNFCCC land classes from the
    ''' input template, British Columbia SPUs and disturbance types from the archive index, and a
    ''' fixed set of regeneration methods. Each .lst must already be an array, possibly empty,
    ''' because its upper bound is read before growing; running this twice appends the database
    ''' entries again.
    ''' </summary>
    Friend Sub LoadCBMdata()
        Dim dt As DataTable, dts As DataTable
        Dim dbInput As New CBMDBObject(pathCBMdb & "InputDB_Template.mdb")
        Dim dbDefault As New CBMDBObject(pathCBMdb & "ArchiveIndex_Beta_Install.mdb")

        Dim UNFCCCClasses As DataTable = dbInput.GetDataTable(DEFAULT_UNFCCC)

        frmCBM.cmbUNFCCC.Items.Clear()

        For Each dr As DataRow In UNFCCCClasses.Rows

            With GlobalVars(gidUNFCCC)
                '=== Increase size of variables
                ReDim Preserve .lst(.lst.GetUpperBound(0) + 1)

                ' Growing by one and writing at the new upper bound appends; from an empty array
                ' (upper bound -1) the first row lands at index 0.
                .lst(.lst.GetUpperBound(0)) = New clsLstItm(dr.Item("name").ToString, dr.Item("UNFCCCLandClassID").ToString)
            End With
        Next

        '=== Load SPUs                
        dts = dbDefault.GetDataTable(DEFAULT_SPU_NAMES)

        'Set Values into variables
        With GlobalVars(gidSPU)
            For Each dr As DataRow In dts.Rows
                ' Only SPUs whose joined name begins with the admin boundary "British Columbia"
                ' are kept, and StartsWith here is case-sensitive. The item's text is the full
                ' "Admin - Eco" SPUName, in the order the query sorts by that name.
                If dr("SpuName").ToString.StartsWith("British Columbia") Then
                    '=== Increase size of variables               
                    ReDim Preserve .lst(.lst.GetUpperBound(0) + 1)

                    .lst(.lst.GetUpperBound(0)) = New clsLstItm(dr.Item("SpuName").ToString, dr.Item("SpuID").ToString)
                End If
            Next
        End With

        'Disturbance types (Historic)---------------------------------------------
        dt = dbDefault.GetDataTable(DEFAULTDISTTYPES)

        With GlobalVars(gidDistHistoric)

            For Each dr As DataRow In dt.Rows

                '=== Increase size of variables
                ReDim Preserve .lst(.lst.GetUpperBound(0) + 1)

                ' Text and id are both DistTypeName, so lookups on this list carry the type name,
                ' not a numeric ID.
                .lst(.lst.GetUpperBound(0)) = New clsLstItm(dr.Item("DistTypeName").ToString, dr.Item("DistTypeName").ToString)

            Next
        End With
        'Most recent
        With GlobalVars(gidDistRecent)
            ' The same rows go into the recent list in the same order, so an index into one list
            ' names the same type in the other; FillDisturbanceTypes relies on that.
            For Each dr As DataRow In dt.Rows

                '=== Increase size of variables
                ReDim Preserve .lst(.lst.GetUpperBound(0) + 1)

                .lst(.lst.GetUpperBound(0)) = New clsLstItm(dr.Item("DistTypeName").ToString, dr.Item("DistTypeName").ToString)
            Next
        End With

        With GlobalVars(gidRegenMeth)
            ' ReDim to upper bound 2 fixes the list at three entries whatever it held before, then
            ' overwrites all three; the ids P, N and C become the RegenMethod classifier codes.
            ReDim Preserve .lst(2)
            .lst(0) = New clsLstItm("Planted", "P")
            .lst(1) = New clsLstItm("Natural", "N")
            .lst(2) = New clsLstItm("Clumped", "C")
        End With

    End Sub

    ''' <summary>
    ''' Builds the project data on the UI thread, since the Fill methods log to the form, then
    ''' writes the new project file in pathCBMout on trd. timStatus and ShowStatus follow the write.
    ''' </summary>
    Friend Sub CreateDB()
        ' Each run gets a new name ending in _yyyyMMdd_HHmmss.mdb, so two runs in the same second
        ' produce the same name.
        fileCbmDatabaseName = pathCBMout & AppNameFile & "_" & Now.ToString("yyyyMMdd_HHmmss") & ".mdb"
        Dim Data As UserDataSet = FillUserData()
        Dim DefaultRows As DefaultRows = FillDefaultRows(New CBMDBObject(pathCBMdb & "ArchiveIndex_Beta_Install.mdb"))
        ' Order matters: FillMapping reads the classifiers FillUserData built and the default
        ' names FillDefaultRows loaded.
        Dim Mapping As MappingOptions = FillMapping(DefaultRows, Data)
        status = New ProjectCreationStatus
        writer = New CBMProjectWriter(fileCbmDatabaseName, pathCBMdb & "InputDB_Template.mdb", Data, DefaultRows, Mapping, status)
        ' Write runs on a new foreground thread, which keeps the process alive until it returns;
        ' ShowStatus reads its progress only through status.
        trd = New Threading.Thread(AddressOf writer.Write)
        trd.Start()
        ' Enabling the timer after Start means trd is already running when ShowStatus first checks
        ' its state.
        frmCBM.timStatus.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds status.PercentComplete to the progress bar and logs the pending status text; on the
    ''' pass that finds trd Stopped it disables timStatus, resets the bar, aborts the writer,
    ''' collects garbage, then reports the file. Throws if CreateDB has not yet set trd and status.
    ''' </summary>
    Friend Sub ShowStatus()
        ' The stop check comes first so the final pass still drains the last status text before
        ' the completion block below.
        If trd.ThreadState = Threading.ThreadState.Stopped Then
            frmCBM.timStatus.Enabled = False
        End If

        Dim line As String

        If Not frmCBM.timStatus.Enabled Then
            frmCBM.perStatus.Value = 0
        Else
            ' The value accumulates: each pass adds the current PercentComplete to what is already
            ' shown.
            frmCBM.perStatus.Value += status.PercentComplete
        End If

        Dim msg As String = status.Status
        ' Clearing right after reading means each message is logged once.
        status.ClearStatus()
        If msg.Trim = "" Then
            ' An empty status still logs "." so the log shows each pass.
            AddLog(".", True)
        Else
            ' Regex.Split treats Environment.NewLine as a pattern; on Windows it splits on CR LF
            ' only, so a lone LF stays inside a line, and empty pieces from doubled breaks are
            ' skipped below.
            Dim lines() As String = Text.RegularExpressions.Regex.Split(msg, Environment.NewLine)
            For Each line In lines
                If line <> "" Then AddLog(line, True)
            Next
        End If

        If frmCBM.timStatus.Enabled = False Then
            ' This block runs on the pass where the timer was just turned off.
            writer.AbortWrite()
            ' A collection completes and the finalizers of what it freed run before the project
            ' file is reported or opened.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' When pathCBMroot is empty the file is only named in the log; otherwise pathCBMroot
            ' is joined directly to toolbox.exe, so it must end in a path separator.
            If pathCBMroot = "" Then
                AddLog("CBM Project Saved: " & IO.Path.GetFileName(fileCbmDatabaseName), True)
            Else
                AddLog("Launching CBM Project: " & IO.Path.GetFileName(fileCbmDatabaseName), True)
                ' The quotes keep a file path containing spaces as a single argument.
                Process.Start(pathCBMroot & "toolbox.exe", Chr(34) & fileCbmDatabaseName & Chr(34))
            End If

        End If


    End Sub

    ''' <summary>
    ''' Builds the user data in a fixed order: FillClassifiers must come before the events, rules,
    ''' inventory and yields, which look up classifier IDs through Data.Classifiers, and
    ''' FillDisturbanceTypes reads the GlobalVars lists LoadCBMdata filled.
    ''' </summary>
    Private Function FillUserData() As UserDataSet
        Dim Data As New UserDataSet
        AddLog("Fill Age Classes", True)
        ' These 200 and 10 must equal those passed to FillYields so that each yield curve has one
        ' value per age class, 21 with these numbers.
        FillAgeClasses(Data, 200, 10)
        AddLog("Fill Classifiers", True)
        FillClassifiers(Data)
        AddLog("Fill Disturbance Types", True)
        FillDisturbanceTypes(Data)
        AddLog("Fill Disturbance Events", True)
        FillDisturbanceEvents(Data)
        AddLog("Fill Transition Rules", True)
        FillTransitionRules(Data)
        AddLog("Fill Inventory", True)
        FillInventory(Data)
        AddLog("Fill Yields", True)
        FillYields(Data, 200, 10)
        Return Data
    End Function

    ''' <summary>
    ''' Builds identity mappings: each default disturbance type name and species type name maps to
    ''' itself, and each in-use SPU classifier value's Description maps to itself; the non-forest
    ''' mapping stays empty.
    ''' </summary>
    Private Function FillMapping(ByVal DefaultRows As DefaultRows, ByVal Data As UserDataSet) As MappingOptions
        AddLog("Fill Mapping", True)
        Dim results As New MappingOptions
        'DisturbanceTypeOptions - start-------------------------------------------------------
        results.DisturbanceTypeOptions = New DisturbanceTypeMapping
        'disturbance category mapping
        Dim distTypeName As String
        For Each distTypeName In DefaultRows.DefaultDisturbanceTypeRowsByName.Keys
            results.DisturbanceTypeOptions.Mapping.Add(distTypeName, distTypeName)
        Next
        'DisturbanceTypeOptions - end -----------------------------------------------------------
        'NonForestOptions - start-----------------------------------------------------------
        results.NonForestOptions = New NonForestOptions
        'afforestation type mapping left blank.

        'NonForestOptions - end -----------------------------------------------------------
        'SpatialUnitOptions - start-----------------------------------------------------------
        results.SpatialUnitOptions = New SpatialUnitOptions
        ' Spatial units come from the SpatialUnit classifier built by FillClassifiers, which holds
        ' only SPUs some regime uses.
        results.SpatialUnitOptions.ClassifierMode = SpatialUnitClassifierMode.ClassifierMapping
        results.SpatialUnitOptions.SPUClassifier = Data.Classifiers(eClassifier.SpatialUnit - 1)
        Dim cV As ClassifierValue
        For Each cV In Data.Classifiers(eClassifier.SpatialUnit - 1).ClassifierValues
            results.SpatialUnitOptions.SPUClassifierMapping.Add(cV.Description, cV.Description)
        Next
        'SpatialUnitOptions - end-----------------------------------------------------------
        'SpeciesOptions - start-------------------------------------------------------------
        results.SpeciesOptions = New SpeciesOptions
        results.SpeciesOptions.SpeciesClassifier = Data.Classifiers(eClassifier.Species - 1)
        Dim sp As String
        For Each sp In DefaultRows.DefaultSpeciesTypeRowsByName.Keys
            results.SpeciesOptions.SpeciesTypeMappings.Add(sp, sp)
        Next
        'SpeciesOptions - end-------------------------------------------------------------
        Return results
    End Function

    ''' <summary>
    ''' Adds AgeID0 with both values 0, then one class per step: for AgeStep 10 and AgeMax 200 the
    ''' loop runs i = 10, 20, ... 200, giving AgeID1 (10, 1), AgeID2 (10, 11) up to AgeID20 (10,
    ''' 191), 21 classes in all. AgeStep must be positive.
    ''' </summary>
    Private Sub FillAgeClasses(ByRef Data As UserDataSet, Optional ByVal AgeMax As Integer = 200, Optional ByVal AgeStep As Integer = 10)
        Data.AgeClasses = New List(Of AgeClass)
        Data.AgeClasses.Add(New AgeClass("AgeID0", 0, 0))
        Dim count As Integer = 0
        For i As Integer = AgeStep To AgeMax Step AgeStep
            count += 1
            Data.AgeClasses.Add(New AgeClass("AgeID" & count.ToString("0"), AgeStep, 1 + i - AgeStep))
        Next
    End Sub

    ''' <summary>
    ''' Builds five classifiers in eClassifier order, numbering each classifier's values from 1 by
    ''' array position. Species and BEC come from parallel arrays, Regime from cRGM, RegenMethod
    ''' from GlobalVars(gidRegenMeth) and SpatialUnit from GlobalVars(gidSPU).
    ''' </summary>
    Private Sub FillClassifiers(ByRef Data As UserDataSet)
        Data.Classifiers = New List(Of Classifier)
        Dim Species As Classifier
        Dim Regime As Classifier
        Dim BEC As Classifier
        Dim RegenMethod As Classifier
        Dim SPU As Classifier

        Dim i As Integer, j As Integer, k As Integer, l As Integer, m As Integer

        '--- eliminate unused SPU codes that cause problems in CBM
        For i = 0 To GlobalVars(gidSPU).lst.GetUpperBound(0)
            ' Usage counts are rebuilt from zero on every call, so an SPU no longer used by any
            ' regime drops out of the classifier.
            GlobalVars(gidSPU).lst(i).inuse = 0
        Next

        '--- check for SPU that are in use
        For m = 0 To cRGM.GetUpperBound(0)
            With GlobalVars(gidSPU)
                ' GetUserValueID gives the regime's index into the SPU list; counting there marks
                ' which SPUs the classifier below includes.
                j = GetUserValueID(cRGM(m), gidSPU)
                .lst(j).inuse += 1
            End With
        Next

        'Species---------------------------------------------------------------------------------
        Species = New Classifier(0, 1, sClassifier(eClassifier.Species))
        Species.ClassifierValues = New List(Of ClassifierValue)
        For i = 0 To SpecCBMname.GetUpperBound(0)
            ' SpecCode and SpecCBMname are read at the same index, so SpecCode needs at least as
            ' many entries as SpecCBMname.
            Species.ClassifierValues.Add(New ClassifierValue(i + 1, SpecCode(i), SpecCBMname(i)))
        Next
        Data.Classifiers.Add(Species)

        'Regime----------------------------------------------------------------------------------
        Regime = New Classifier(1, 2, sClassifier(eClassifier.Regime))
        Regime.ClassifierValues = New List(Of ClassifierValue)
        For j = 0 To cRGM.GetUpperBound(0)
            ' Regime values are coded by cRGM index as "0", "1", ..., the same strings the events,
            ' rules, inventory and yields write with ToString("0"); the regime's filename is the
            ' text.
            Regime.ClassifierValues.Add(New ClassifierValue(j + 1, j.ToString("0"), cRGM(j).filename))
        Next
        Data.Classifiers.Add(Regime)

        'BEC-------------------------------------------------------------------------------------
        BEC = New Classifier(2, 3, sClassifier(eClassifier.BEC))
        BEC.ClassifierValues = New List(Of ClassifierValue)
        For k = 0 To BECcode.GetUpperBound(0)
            BEC.ClassifierValues.Add(New ClassifierValue(k + 1, BECcode(k), BECname(k)))
        Next
        Data.Classifiers.Add(BEC)

        'Regeneration Methods----------------------------------------------------------------------------------------------
        RegenMethod = New Classifier(3, 4, sClassifier(eClassifier.RegenMethod))
        RegenMethod.ClassifierValues = New List(Of ClassifierValue)
        With GlobalVars(gidRegenMeth)
            For l = 0 To .lst.GetUpperBound(0)
                ' Codes are the list ids P, N and C set in LoadCBMdata.
                RegenMethod.ClassifierValues.Add(New ClassifierValue(l + 1, .lst(l).id, .lst(l).text))
            Next
        End With
        Data.Classifiers.Add(RegenMethod)

        'Spatial Unit----------------------------------------------------------------------------------------------
        SPU = New Classifier(4, 5, sClassifier(eClassifier.SpatialUnit))
        SPU.ClassifierValues = New List(Of ClassifierValue)
        For m = 0 To GlobalVars(gidSPU).lst.GetUpperBound(0)
            If GlobalVars(gidSPU).lst(m).inuse > 0 Then
                ' Values keep m + 1 from the full SPU list, so numbers skip unused SPUs: if only
                ' list entries 0 and 3 are used, the values are numbered 1 and 4.
                SPU.ClassifierValues.Add(New ClassifierValue(m + 1, GlobalVars(gidSPU).lst(m).id, GlobalVars(gidSPU).lst(m).text))
            End If
        Next
        Data.Classifiers.Add(SPU)
    End Sub

    ''' <summary>
    ''' Keeps only disturbance types some regime uses as historic or most recent, adding each once
    ''' in list order with its name as the first two arguments.
    ''' </summary>
    Private Sub FillDisturbanceTypes(ByRef Data As UserDataSet)
        Dim i As Integer, j As Integer
        '--- reset the usage counts of the disturbance types
        With GlobalVars(gidDistHistoric).lst
            For i = 0 To .GetUpperBound(0)
                GlobalVars(gidDistHistoric).lst(i).inuse = 0
            Next
        End With
        '--- Check for dist types that are in use
        With cRGM
            For j = 0 To .GetUpperBound(0)
                GlobalVars(gidDistHistoric).lst(GetUserValueID(cRGM(j), gidDistHistoric)).inuse += 1
                ' The recent index is applied to the historic list; that works because LoadCBMdata
                ' fills both lists from the same rows in the same order. A regime whose historic
                ' and recent types match counts twice, which still adds the type once.
                GlobalVars(gidDistHistoric).lst(GetUserValueID(cRGM(j), gidDistRecent)).inuse += 1
            Next
        End With

        'disturbance types--------------------------------------------------------------
        Data.DisturbanceTypes = New List(Of DisturbanceType)
        For j = 0 To GlobalVars(gidDistHistoric).lst.GetUpperBound(0)
            If GlobalVars(gidDistHistoric).lst(j).inuse > 0 Then
                Data.DisturbanceTypes.Add(New DisturbanceType(
                            GlobalVars(gidDistHistoric).lst(j).id,
                            GlobalVars(gidDistHistoric).lst(j).id, ""))
            End If
        Next
    End Sub

    ''' <summary>
    ''' One event per regime, keyed by the same five classifier values as its inventory, with the
    ''' year from the harvest age and the target from the regime's area.
    ''' </summary>
    Private Sub FillDisturbanceEvents(ByRef Data As UserDataSet)
        Data.DisturbanceEvents = New List(Of DisturbanceEvent)

        Dim DistEvent As DisturbanceEvent
        Dim i As Integer, aID As Integer

        For i = 0 To cRGM.GetUpperBound(0)
            DistEvent = New DisturbanceEvent
            DistEvent.AgeClasses(0) = -1
            DistEvent.AgeClasses(1) = -1
            DistEvent.AgeClasses(2) = -1
            DistEvent.AgeClasses(3) = -1

            DistEvent.ClassifierValues.Item(Data.Classifiers(eClassifier.Species - 1).ID) = cRGM(i).cSpecCode(0)
            DistEvent.ClassifierValues.Item(Data.Classifiers(eClassifier.Regime - 1).ID) = i.ToString("0")
            DistEvent.ClassifierValues.Item(Data.Classifiers(eClassifier.BEC - 1).ID) = GetUserValue(cRGM(i), gidBEC)
            DistEvent.ClassifierValues.Item(Data.Classifiers(eClassifier.RegenMethod - 1).ID) = GetUserValue(cRGM(i), gidRegenMeth)
            DistEvent.ClassifierValues.Item(Data.Classifiers(eClassifier.SpatialUnit - 1).ID) = GetUserValue(cRGM(i), gidSPU)
            DistEvent.DisturbanceType = GetUserValue(cRGM(i), gidDistRecent)
            ' If the value cannot be converted to Int32, Convert throws here and CreateDB stops
            ' before the writer thread starts.
            DistEvent.DisturbanceYear = Convert.ToInt32(GetUserValue(cRGM(i), gidAgeHarvest))
            DistEvent.Efficiency = 1
            ' Fills indices 0 through 20, 21 slots, of EligibilityParameters with -1; the array
            ' must hold at least that many.
            For aID = 0 To 20
                DistEvent.EligibilityParameters(aID) = -1
            Next
            DistEvent.Sort = SortType.ldom
            DistEvent.SpatialReference = -1
            DistEvent.target = TargetType.Area
            ' Same area value FillInventory stores as Inventory.Area; with TargetType.Area and
            ' Efficiency 1 the event's target is that area.
            DistEvent.TargetSum = Convert.ToDouble(GetUserValue(cRGM(i), gidArea))
            Data.DisturbanceEvents.Add(DistEvent)
        Next
    End Sub

    ''' <summary>
    ''' One rule per regime with identical source and target classifier values, so the rule for the
    ''' regime's most recent disturbance type changes no classifier value, and Percent 100 applies
    ''' it to all of it.
    ''' </summary>
    Private Sub FillTransitionRules(ByRef Data As UserDataSet)
        Dim j As Integer

        Data.TransitionRules = New List(Of TransitionRule)
        For j = 0 To cRGM.GetUpperBound(0)
            Dim tr As New TransitionRule
            tr.AgeClasses(0) = -1
            tr.AgeClasses(1) = -1
            tr.AgeClasses(2) = -1
            tr.AgeClasses(3) = -1

            tr.DisturbanceType = GetUserValue(cRGM(j), gidDistRecent)
            tr.SourceClassifierValues.Item(Data.Classifiers(eClassifier.Species - 1).ID) = cRGM(j).cSpecCode(0)
            tr.SourceClassifierValues.Item(Data.Classifiers(eClassifier.Regime - 1).ID) = j.ToString("0")
            tr.SourceClassifierValues.Item(Data.Classifiers(eClassifier.BEC - 1).ID) = GetUserValue(cRGM(j), gidBEC)
            tr.SourceClassifierValues.Item(Data.Classifiers(eClassifier.RegenMethod - 1).ID) = GetUserValue(cRGM(j), gidRegenMeth)
            tr.SourceClassifierValues.Item(Data.Classifiers(eClassifier.SpatialUnit - 1).ID) = GetUserValue(cRGM(j), gidSPU)
            tr.TargetClassifierValues.Item(Data.Classifiers(eClassifier.Species - 1).ID) = cRGM(j).cSpecCode(0)
            tr.TargetClassifierValues.Item(Data.Classifiers(eClassifier.Regime - 1).ID) = j.ToString("0")
            tr.TargetClassifierValues.Item(Data.Classifiers(eClassifier.BEC - 1).ID) = GetUserValue(cRGM(j), gidBEC)
            tr.TargetClassifierValues.Item(Data.Classifiers(eClassifier.RegenMethod - 1).ID) = GetUserValue(cRGM(j), gidRegenMeth)
            tr.TargetClassifierValues.Item(Data.Classifiers(eClassifier.SpatialUnit - 1).ID) = GetUserValue(cRGM(j), gidSPU)
            tr.ResetAge = -1
            tr.RegenDelay = 0
            tr.Percent = 100
            tr.SpatialReference = -1
            Data.TransitionRules.Add(tr)
        Next
    End Sub

    ''' <summary>
    ''' One inventory record per regime: current age, area, the five classifier values, historic and
    ''' most recent disturbance types, and the UNFCCC class, which must convert to Int32.
    ''' </summary>
    Private Sub FillInventory(ByRef Data As UserDataSet)
        Dim j As Integer
        Dim Inventory As Inventory
        Data.Inventories = New List(Of Inventory)
        For j = 0 To cRGM.GetUpperBound(0)
            Inventory = New Inventory
            Inventory.Age = Convert.ToInt32(GetUserValue(cRGM(j), gidAgeCurrent))
            Inventory.Area = Convert.ToDouble(GetUserValue(cRGM(j), gidArea))
            Inventory.ClassifierValues.Item(Data.Classifiers(eClassifier.Species - 1).ID) = cRGM(j).cSpecCode(0)
            Inventory.ClassifierValues.Item(Data.Classifiers(eClassifier.Regime - 1).ID) = j.ToString("0")
            Inventory.ClassifierValues.Item(Data.Classifiers(eClassifier.BEC - 1).ID) = GetUserValue(cRGM(j), gidBEC)
            Inventory.ClassifierValues.Item(Data.Classifiers(eClassifier.RegenMethod - 1).ID) = GetUserValue(cRGM(j), gidRegenMeth)
            Inventory.ClassifierValues.Item(Data.Classifiers(eClassifier.SpatialUnit - 1).ID) = GetUserValue(cRGM(j), gidSPU)
            Inventory.Delay = 0
            Inventory.HistoricDisturbance = GetUserValue(cRGM(j), gidDistHistoric)
            Inventory.MostRecentDisturbance = GetUserValue(cRGM(j), gidDistRecent)
            Inventory.SpatialReference = -1
            Inventory.UNFCCCLandClass = Convert.ToInt32(GetUserValue(cRGM(j), gidUNFCCC))
            Data.Inventories.Add(Inventory)
        Next
    End Sub

    ''' <summary>
    ''' For each regime GetVolumes is given v, and one Yield is written per species code, each
    ''' carrying the first species code as its Species classifier and species s in
    ''' SpeciesClassifier. The curve is 0 at age 0 then v(k, s) for k from 0 to AgeMax / AgeStep -
    ''' 1, e.g. 0 to 19 for 200 and 10, matching FillAgeClasses' 21 classes.
    ''' </summary>
    Private Sub FillYields(ByRef Data As UserDataSet, Optional ByVal AgeMax As Integer = 200, Optional ByVal AgeStep As Integer = 10)
        Dim j As Integer, s As Integer, age As Integer
        Data.Yields = New List(Of Yield)
        ' v starts as an empty 2-D array; the reads below need GetVolumes to leave it with at
        ' least AgeMax / AgeStep rows and one column per species code.
        Dim v(,) As Double = New Double(-1, -1) {}
        For j = 0 To cRGM.GetUpperBound(0)
            GetVolumes(cRGM(j), v, AgeMax, AgeStep)
            Dim Yield As Yield
            For s = 0 To cRGM(j).cSpecCode.GetUpperBound(0)
                Yield = New Yield
                ' Always the first species code, matching the inventory and the events.
                Yield.Classifiers.Item(Data.Classifiers(eClassifier.Species - 1).ID) = cRGM(j).cSpecCode(0)
                Yield.Classifiers.Item(Data.Classifiers(eClassifier.Regime - 1).ID) = j.ToString("0")
                Yield.Classifiers.Item(Data.Classifiers(eClassifier.BEC - 1).ID) = GetUserValue(cRGM(j), gidBEC)
                Yield.Classifiers.Item(Data.Classifiers(eClassifier.RegenMethod - 1).ID) = GetUserValue(cRGM(j), gidRegenMeth)
                Yield.Classifiers.Item(Data.Classifiers(eClassifier.SpatialUnit - 1).ID) = GetUserValue(cRGM(j), gidSPU)
                ' Column s of v belongs to this species code, so the curve and the
                ' SpeciesClassifier stay paired.
                Yield.SpeciesClassifier = cRGM(j).cSpecCode(s)
                Yield.YieldCurve.Add(0.0)
                Dim k As Integer = -1
                For age = AgeStep To AgeMax Step AgeStep
                    k += 1
                    Yield.YieldCurve.Add(v(k, s))
                Next
                Data.Yields.Add(Yield)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads six default tables from the archive index into name-keyed lookups, eco boundaries also
    ''' by EcoBoundaryID. The disturbance and species names feed the identity mappings in
    ''' FillMapping.
    ''' </summary>
    Private Function FillDefaultRows(ByVal DBObj As CBMDBObject) As DefaultRows
        Dim DefaultRows As New DefaultRows()

        AddLog("Default Disturbance Types", True)
        Dim dtDist As DataTable = DBObj.GetDataTable(DEFAULTDISTTYPES)
        For Each dr As DataRow In dtDist.Rows
            DefaultRows.DefaultDisturbanceTypeRowsByName.Add(dr("DistTypeName").ToString(), dr)
        Next

        AddLog("Default Non-Forest Types", True)
        Dim dtNonForest As DataTable = DBObj.GetDataTable(DEFAULTNONFORESTTYPES_NAMES)
        For Each dr As DataRow In dtNonForest.Rows
            DefaultRows.DefaultNonForestTypeRowsByName.Add(dr("Name").ToString(), dr)
        Next

        AddLog("Default Admin Boundaries", True)
        Dim dtAdmin As DataTable = DBObj.GetDataTable(DEFAULT_ADMIN_NAMES)
        For Each dr As DataRow In dtAdmin.Rows
            DefaultRows.DefaultAdminBoundaryRowsByName.Add(dr("AdminBoundaryName").ToString(), dr)
        Next

        AddLog("Default Eco Boundaries", True)
        Dim dtEco As DataTable = DBObj.GetDataTable(DEFAULT_ECO_NAMES)
        For Each dr As DataRow In dtEco.Rows
            DefaultRows.DefaultEcoBoundaryRowsByName.Add(dr("EcoBoundaryName").ToString(), dr)
            DefaultRows.DefaultEcoBoundaryRowsByDefaultEcoBoundaryID.Add(Convert.ToInt32(dr("EcoBoundaryID")), dr)
        Next

        AddLog("Default SPUs", True)
        Dim dtSPU As DataTable = DBObj.GetDataTable(DEFAULT_SPU_NAMES)
        For Each dr As DataRow In dtSPU.Rows
            ' Keyed by the same "Admin - Eco" SPUName that LoadCBMdata puts in the SPU pick list.
            DefaultRows.DefaultSPUsByName.Add(dr("SPUName").ToString(), dr)
        Next

        AddLog("Default Species", True)
        Dim dtSpecies As DataTable = DBObj.GetDataTable(DEFAULTSPECIESTYPES)
        For Each dr As DataRow In dtSpecies.Rows
            DefaultRows.DefaultSpeciesTypeRowsByName.Add(dr("SpeciesTypeName").ToString(), dr)
        Next

        Return DefaultRows
    End Function


End Module
