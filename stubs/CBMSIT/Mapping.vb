' Stand-in for the CBMSIT library's mapping options: how the project's names map to the model's
' default names.
Namespace Mapping
    Public Enum SpatialUnitClassifierMode
        ClassifierMapping
    End Enum

    Public Class MappingOptions
        Public DisturbanceTypeOptions As DisturbanceTypeMapping
        Public NonForestOptions As NonForestOptions
        Public SpatialUnitOptions As SpatialUnitOptions
        Public SpeciesOptions As SpeciesOptions
    End Class

    ''' <summary>Disturbance type name to default disturbance type name.</summary>
    Public Class DisturbanceTypeMapping
        Public Mapping As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class

    Public Class NonForestOptions
    End Class

    ''' <summary>SPU classifier value description to default spatial unit name.</summary>
    Public Class SpatialUnitOptions
        Public ClassifierMode As SpatialUnitClassifierMode
        Public SPUClassifier As UserData.Classifier
        Public SPUClassifierMapping As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class

    ''' <summary>Species classifier value description to default species type name.</summary>
    Public Class SpeciesOptions
        Public SpeciesClassifier As UserData.Classifier
        Public SpeciesTypeMappings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class
End Namespace
