' Stand-in for the CBMSIT library's user data: the parts of a project as the program fills them.
' Classifier values are keyed by classifier ID.
Namespace UserData
    Public Enum SortType
        ldom
    End Enum

    Public Enum TargetType
        Area
    End Enum

    Public Class UserDataSet
        Public AgeClasses As List(Of AgeClass)
        Public Classifiers As List(Of Classifier)
        Public DisturbanceTypes As List(Of DisturbanceType)
        Public DisturbanceEvents As List(Of DisturbanceEvent)
        Public TransitionRules As List(Of TransitionRule)
        Public Inventories As List(Of Inventory)
        Public Yields As List(Of Yield)
    End Class

    Public Class AgeClass
        Public Name As String
        Public Size As Integer
        Public StartAge As Integer
        Public Sub New(ByVal name As String, ByVal size As Integer, ByVal startAge As Integer)
            Me.Name = name
            Me.Size = size
            Me.StartAge = startAge
        End Sub
    End Class

    Public Class Classifier
        Public Position As Integer
        Public ID As Integer
        Public Name As String
        Public ClassifierValues As List(Of ClassifierValue)
        Public Sub New(ByVal position As Integer, ByVal id As Integer, ByVal name As String)
            Me.Position = position
            Me.ID = id
            Me.Name = name
        End Sub
    End Class

    Public Class ClassifierValue
        Public ID As Integer
        Public Name As String
        Public Description As String
        Public Sub New(ByVal id As Integer, ByVal name As String, ByVal description As String)
            Me.ID = id
            Me.Name = name
            Me.Description = description
        End Sub
    End Class

    Public Class DisturbanceType
        Public ID As String
        Public Name As String
        Public Description As String
        Public Sub New(ByVal id As String, ByVal name As String, ByVal description As String)
            Me.ID = id
            Me.Name = name
            Me.Description = description
        End Sub
    End Class

    Public Class DisturbanceEvent
        Public ClassifierValues As New Dictionary(Of Integer, String)
        Public AgeClasses(3) As Integer
        Public DisturbanceType As String
        Public DisturbanceYear As Integer
        Public Efficiency As Double
        Public EligibilityParameters(20) As Double
        Public Sort As SortType
        Public SpatialReference As Integer
        Public Target As TargetType
        Public TargetSum As Double
    End Class

    Public Class TransitionRule
        Public SourceClassifierValues As New Dictionary(Of Integer, String)
        Public TargetClassifierValues As New Dictionary(Of Integer, String)
        Public AgeClasses(3) As Integer
        Public DisturbanceType As String
        Public ResetAge As Integer
        Public RegenDelay As Integer
        Public Percent As Double
        Public SpatialReference As Integer
    End Class

    Public Class Inventory
        Public ClassifierValues As New Dictionary(Of Integer, String)
        Public Age As Integer
        Public Area As Double
        Public Delay As Integer
        Public HistoricDisturbance As String
        Public MostRecentDisturbance As String
        Public SpatialReference As Integer
        Public UNFCCCLandClass As Integer
    End Class

    Public Class Yield
        Public Classifiers As New Dictionary(Of Integer, String)
        Public SpeciesClassifier As String
        Public YieldCurve As New List(Of Double)
    End Class
End Namespace
