' Stand-in for the CBMSIT library's project writer: copies the input database template to the
' project file and writes the user data into it through Mono.Data.Sqlite, reporting its progress
' to a ProjectCreationStatus that the UI thread polls.
Imports System.Threading
Imports CBMSIT.Mapping
Imports CBMSIT.UserData
Imports Mono.Data.Sqlite

Namespace ProjectCreation
    ''' <summary>
    ''' Status lines and progress from the writer's thread. PercentComplete is the progress since
    ''' the last ClearStatus, which drops only what Status and PercentComplete have returned.
    ''' </summary>
    Public Class ProjectCreationStatus
        Private ReadOnly gate As New Object
        Private text As String = ""
        Private percent As Integer
        Private textRead As Integer
        Private percentRead As Integer

        Public ReadOnly Property Status As String
            Get
                SyncLock gate
                    textRead = text.Length
                    Return text
                End SyncLock
            End Get
        End Property

        Public ReadOnly Property PercentComplete As Integer
            Get
                SyncLock gate
                    percentRead = percent
                    Return percent
                End SyncLock
            End Get
        End Property

        Public Sub ClearStatus()
            SyncLock gate
                text = text.Substring(textRead)
                percent -= percentRead
                textRead = 0
                percentRead = 0
            End SyncLock
        End Sub

        Friend Sub Report(ByVal line As String, ByVal percentDone As Integer)
            SyncLock gate
                text &= line & Environment.NewLine
                percent += percentDone
            End SyncLock
        End Sub
    End Class

    Public Class CBMProjectWriter
        Private ReadOnly projectPath As String
        Private ReadOnly templatePath As String
        Private ReadOnly data As UserDataSet
        Private ReadOnly defaults As DefaultRows
        Private ReadOnly mapping As MappingOptions
        Private ReadOnly status As ProjectCreationStatus
        Private connection As SqliteConnection
        Private transaction As SqliteTransaction
        Private writingThread As Thread
        Private aborted As Boolean

        Public Sub New(ByVal projectPath As String, ByVal templatePath As String, ByVal data As UserDataSet,
                       ByVal defaults As DefaultRows, ByVal mapping As MappingOptions, ByVal status As ProjectCreationStatus)
            Me.projectPath = projectPath
            Me.templatePath = templatePath
            Me.data = data
            Me.defaults = defaults
            Me.mapping = mapping
            Me.status = status
        End Sub

        ''' <summary>
        ''' Writes the whole project. Progress adds up to 100 when every part is written; a failure
        ''' ends the write with a status line that says what was missing.
        ''' </summary>
        Public Sub Write()
            writingThread = Thread.CurrentThread
            Dim parts As New List(Of KeyValuePair(Of String, Action)) From {
                New KeyValuePair(Of String, Action)("Age Classes", AddressOf WriteAgeClasses),
                New KeyValuePair(Of String, Action)("Classifiers", AddressOf WriteClassifiers),
                New KeyValuePair(Of String, Action)("Disturbance Types", AddressOf WriteDisturbanceTypes),
                New KeyValuePair(Of String, Action)("Disturbance Events", AddressOf WriteDisturbanceEvents),
                New KeyValuePair(Of String, Action)("Transition Rules", AddressOf WriteTransitionRules),
                New KeyValuePair(Of String, Action)("Inventory", AddressOf WriteInventory),
                New KeyValuePair(Of String, Action)("Yield Curves", AddressOf WriteYields)}
            Dim share As Integer = 100 \ (parts.Count + 1)
            Try
                IO.File.Copy(templatePath, projectPath, True)
                connection = New SqliteConnection("Data Source=" & projectPath & ";FailIfMissing=True")
                connection.Open()
                transaction = connection.BeginTransaction()
                status.Report("Project file created: " & IO.Path.GetFileName(projectPath), share)
                For Each part In parts
                    part.Value.Invoke()
                    status.Report("Wrote " & part.Key, share)
                Next
                transaction.Commit()
                status.Report("Project written", 100 - share * (parts.Count + 1))
            Catch ex As Exception
                status.Report("Project not written: " & ex.Message, 0)
            Finally
                If connection IsNot Nothing Then connection.Dispose()
                connection = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Stops a write under way, waits for it to end and so releases the project file.
        ''' </summary>
        Public Sub AbortWrite()
            aborted = True
            Dim t As Thread = writingThread
            If t IsNot Nothing AndAlso t IsNot Thread.CurrentThread Then t.Join()
        End Sub

        Private Sub WriteAgeClasses()
            For Each a As AgeClass In data.AgeClasses
                Insert("tblAgeClasses", a.Name, a.Size, a.StartAge)
            Next
        End Sub

        Private Sub WriteClassifiers()
            For Each c As Classifier In data.Classifiers
                Insert("tblClassifiers", c.ID, c.Name)
                For Each v As ClassifierValue In c.ClassifierValues
                    Insert("tblClassifierValues", c.ID, v.ID, v.Name, v.Description)
                Next
            Next
        End Sub

        Private Sub WriteDisturbanceTypes()
            For Each d As DisturbanceType In data.DisturbanceTypes
                Dim row As DataRow = DefaultRow(defaults.DefaultDisturbanceTypeRowsByName,
                                                mapping.DisturbanceTypeOptions.Mapping, d.Name, "disturbance type")
                Insert("tblDisturbanceType", d.ID, d.Name, d.Description, row("DistTypeID"))
            Next
        End Sub

        Private Sub WriteDisturbanceEvents()
            For Each e As DisturbanceEvent In data.DisturbanceEvents
                Insert("tblDisturbanceEvents", ClassifierSet(e.ClassifierValues), e.DisturbanceType, e.DisturbanceYear,
                       e.Efficiency, e.Sort.ToString(), e.Target.ToString(), e.TargetSum)
            Next
        End Sub

        Private Sub WriteTransitionRules()
            For Each r As TransitionRule In data.TransitionRules
                Insert("tblTransitionRules", ClassifierSet(r.SourceClassifierValues), ClassifierSet(r.TargetClassifierValues),
                       r.DisturbanceType, r.ResetAge, r.RegenDelay, r.Percent)
            Next
        End Sub

        Private Sub WriteInventory()
            Dim options As SpatialUnitOptions = mapping.SpatialUnitOptions
            For Each i As Inventory In data.Inventories
                Dim name As String = ValueDescription(options.SPUClassifier, i.ClassifierValues(options.SPUClassifier.ID))
                Dim spu As DataRow = DefaultRow(defaults.DefaultSPUsByName, options.SPUClassifierMapping, name, "spatial unit")
                Insert("tblInventory", ClassifierSet(i.ClassifierValues), i.Age, i.Area, i.Delay, i.UNFCCCLandClass,
                       i.HistoricDisturbance, i.MostRecentDisturbance, spu("SPUID"))
            Next
        End Sub

        Private Sub WriteYields()
            Dim options As SpeciesOptions = mapping.SpeciesOptions
            Dim id As Integer = 0
            For Each y As Yield In data.Yields
                Dim name As String = ValueDescription(options.SpeciesClassifier, y.SpeciesClassifier)
                Dim species As DataRow = DefaultRow(defaults.DefaultSpeciesTypeRowsByName, options.SpeciesTypeMappings, name, "species type")
                id += 1
                Insert("tblYieldCurves", id, ClassifierSet(y.Classifiers), y.SpeciesClassifier, species("SpeciesTypeID"))
                For age As Integer = 0 To y.YieldCurve.Count - 1
                    Insert("tblYieldCurveValues", id, age, y.YieldCurve(age))
                Next
            Next
        End Sub

        ''' <summary>
        ''' The classifier's value description for a code, or the code itself where no value has it.
        ''' </summary>
        Private Shared Function ValueDescription(ByVal classifier As Classifier, ByVal code As String) As String
            For Each v As ClassifierValue In classifier.ClassifierValues
                If String.Equals(v.Name, code, StringComparison.OrdinalIgnoreCase) Then Return v.Description
            Next
            Return code
        End Function

        Private Shared Function DefaultRow(ByVal rows As Dictionary(Of String, DataRow), ByVal names As Dictionary(Of String, String),
                                           ByVal name As String, ByVal what As String) As DataRow
            Dim mapped As String = Nothing
            Dim row As DataRow = Nothing
            If names.TryGetValue(name, mapped) AndAlso rows.TryGetValue(mapped, row) Then Return row
            Throw New KeyNotFoundException("no default " & what & " for '" & name & "'")
        End Function

        ''' <summary>
        ''' The values in the order of the data set's classifiers, separated by spaces.
        ''' </summary>
        Private Function ClassifierSet(ByVal values As Dictionary(Of Integer, String)) As String
            Dim codes As New List(Of String)
            For Each c As Classifier In data.Classifiers
                codes.Add(values(c.ID))
            Next
            Return String.Join(" ", codes)
        End Function

        Private Sub Insert(ByVal table As String, ByVal ParamArray values() As Object)
            If aborted Then Throw New OperationCanceledException("the write was aborted")
            Using command As SqliteCommand = connection.CreateCommand()
                command.Transaction = transaction
                Dim names As New List(Of String)
                For i As Integer = 0 To values.Length - 1
                    names.Add("@p" & i)
                    command.Parameters.AddWithValue("@p" & i, values(i))
                Next
                command.CommandText = "INSERT INTO " & table & " VALUES (" & String.Join(", ", names) & ")"
                command.ExecuteNonQuery()
            End Using
        End Sub
    End Class
End Namespace
