' Stand-in for the CBMSIT library's default rows: the model's reference rows, looked up by name.
Public Class DefaultRows
    Public DefaultDisturbanceTypeRowsByName As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
    Public DefaultNonForestTypeRowsByName As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
    Public DefaultAdminBoundaryRowsByName As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
    Public DefaultEcoBoundaryRowsByName As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
    Public DefaultEcoBoundaryRowsByDefaultEcoBoundaryID As New Dictionary(Of Integer, DataRow)
    Public DefaultSPUsByName As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
    Public DefaultSpeciesTypeRowsByName As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
End Class
