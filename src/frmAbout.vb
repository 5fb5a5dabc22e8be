Imports System.IO
Public NotInheritable Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' Without a title, the assembly name is shown instead.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = "About " & ApplicationTitle.Text

        ' Initialize all of the text displayed on the About Box.
        ' Version.Text holds the designer's format template until it is overwritten below, so the
        ' first opening keeps the template in Version.Tag for the next ones.
        If Version.Tag Is Nothing Then Version.Tag = Version.Text
        Dim v As String = VersionType & String.Format(Version.Tag, My.Application.Info.Version.Major, _
            My.Application.Info.Version.Minor)
        ' Minor is padded to two digits: 4.5 shows as 4.05.
        Version.Text = v & " - " & VersionDate.ToString("MMMM d, yyyy")

        Copyright.Text = My.Application.Info.Copyright

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
