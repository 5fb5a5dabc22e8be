Imports CBMSIT.Controllers
Imports Microsoft.Win32

''' <summary>
''' Sending the loaded regimes to the carbon model through the toolbar, as a user does.
''' </summary>
<Collection("Program")>
Public Class SendToCBMTests
    Implements IDisposable
    Private ReadOnly p As ProgramFixture
    Private ReadOnly model As String = IO.Path.Combine(IO.Path.GetTempPath(), "CBM")
    Private ReadOnly launched As String = IO.Path.Combine(model, "launched")
    ''' <summary>pathCBMroot, pathCBMdb and pathCBMout as the start set them, without the model.</summary>
    Private ReadOnly started As String()

    Public Sub New(ByVal p As ProgramFixture)
        Me.p = p
        p.ClearRegimes()
        started = p.OnUI(Function() New String() {pathCBMroot, pathCBMdb, pathCBMout})
    End Sub

    ''' <summary>Removes the model's registration and puts back the paths of the start.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Registry.ClassesRoot.DeleteSubKeyTree("CBM Project File", False)
        p.OnUI(Sub()
                   pathCBMroot = started(0)
                   pathCBMdb = started(1)
                   pathCBMout = started(2)
               End Sub)
    End Sub

    ''' <summary>
    ''' Installs the model as its installer does: a folder with the model's databases and a
    ''' toolbox.exe that records the project it opens, registered as the opener of project files
    ''' with the given command ({0} is toolbox.exe). Then the program reads its paths again.
    ''' </summary>
    Private Sub Install(ByVal command As String)
        Dim toolbox As String = IO.Path.Combine(model, "toolbox.exe")
        IO.Directory.CreateDirectory(IO.Path.Combine(model, "Admin", "DBs"))
        IO.File.Delete(launched)
        For Each db As String In {"ArchiveIndex_Beta_Install.mdb", "InputDB_Template.mdb"}
            IO.File.Copy(started(1) & db, IO.Path.Combine(model, "Admin", "DBs", db), True)
        Next
        ProgramFixture.WriteRecorder(toolbox, launched)
        Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey("CBM Project File\shell\open\command")
            key.SetValue("", String.Format(command, toolbox))
        End Using
        p.OnUI(Sub() SetPaths())
    End Sub

    ''' <summary>Clicks Send to CBM and waits for the log's last line; returns the log's new lines.</summary>
    Private Function Send() As String()
        Dim before As Integer = p.OnUI(Function() StatusLog.Length)
        p.Form.BeginInvoke(Sub() p.Form.tsbCBM.PerformClick())
        ProgramFixture.WaitFor(Function() If(p.OnUI(Function() StatusLog.Last().StartsWith("Launching CBM Project: ")), "", Nothing))
        Return p.OnUI(Function() StatusLog.Skip(before).ToArray())
    End Function

    Private Function Query(ByVal project As String, ByVal sql As String) As DataTable
        Return New CBMDBObject(p.OnUI(Function() pathCBMout) & project).GetDataTable(sql)
    End Function

    <Fact>
    Public Sub SendWritesEachRegimeIntoANewProject()
        Install("""{0}"" ""%1""")
        p.OpenFiles("coast.rgm", "interior.rgm")
        ' The toolbar lies inside its panel, and a click on the button's middle reaches the button.
        Assert.True(p.OnUI(Function() p.Form.ToolStrip1.Parent.ClientRectangle.Contains(p.Form.ToolStrip1.Bounds)))
        Assert.Same(p.Form.tsbCBM, p.OnUI(Function() p.Form.ToolStrip1.GetItemAt(p.Form.tsbCBM.Bounds.X + 11, p.Form.tsbCBM.Bounds.Y + 11)))
        Dim log As String() = Send()
        Assert.Contains("Wrote Yield Curves", log)
        Dim project As String = log.Last().Substring("Launching CBM Project: ".Length)
        Assert.Equal(IO.Path.Combine(model, "Projects", "TIPSY", project), ProgramFixture.WaitFor(Function() If(IO.File.Exists(launched), IO.File.ReadAllText(launched), Nothing)))
        Assert.Equal({"41", "39"}, Query(project, "SELECT SPUID FROM tblInventory").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Assert.Equal(2, Query(project, "SELECT * FROM tblDisturbanceEvents").Rows.Count)
        Assert.Equal(2, Query(project, "SELECT * FROM tblTransitionRules").Rows.Count)
        Dim curves As DataTable = Query(project, "SELECT SpeciesCode, SpeciesTypeID, COUNT(Volume), SUM(Volume) FROM tblYieldCurves " &
                                                 "INNER JOIN tblYieldCurveValues ON tblYieldCurves.YieldCurveID = tblYieldCurveValues.YieldCurveID " &
                                                 "GROUP BY tblYieldCurves.YieldCurveID ORDER BY tblYieldCurves.YieldCurveID")
        Assert.Equal({"FDC 1 21", "HWC 3 21", "PLI 2 21"}, curves.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & " " & r(1).ToString() & " " & r(2).ToString()))
        ' Coast's Douglas-fir every 10 years: half its first row at 10, interpolated between rows, held at 320 past 80.
        Assert.Equal(20 + 40 + 95 + 150 + 200 + 250 + 285 + 320 * 13, CDbl(curves.Rows(0)(3)))
    End Sub

    <Fact>
    Public Sub SendStaysOffWithoutTheModel()
        p.OpenFiles("coast.rgm")
        Assert.False(p.OnUI(Function() p.Form.tsbCBM.Enabled))
    End Sub

    <Fact>
    Public Sub AModelRegisteredWithoutQuotesIsFound()
        Install("{0} %1")
        Assert.Equal(IO.Path.Combine(model, "Projects", "TIPSY") & IO.Path.DirectorySeparatorChar, p.OnUI(Function() pathCBMout))
    End Sub

    <Fact>
    Public Sub ASpeciesThatNoMappingHoldsEndsTheWrite()
        Install("""{0}"" ""%1""")
        IO.File.WriteAllText(IO.Path.Combine(ProgramFixture.DataFolder, "unknown.rgm"), IO.File.ReadAllText(IO.Path.Combine(ProgramFixture.DataFolder, "coast.rgm")).Replace("FDC", "XX"))
        p.OpenFiles("unknown.rgm")
        Dim log As String() = Send()
        Assert.Contains("Project not written: no default species type for 'XX'", log)
        Assert.DoesNotContain("Wrote Yield Curves", log)
    End Sub
End Class
