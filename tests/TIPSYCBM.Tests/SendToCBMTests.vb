Imports CBMSIT.Controllers

''' <summary>
''' Sending the loaded regimes to the carbon model through the toolbar, as a user does.
''' </summary>
<Collection("Program")>
Public Class SendToCBMTests
    Private ReadOnly p As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.p = p
        p.ClearRegimes()
    End Sub

    ''' <summary>Clicks Send to CBM and waits for the log's last line; returns the log's new lines.</summary>
    Private Function Send() As String()
        Dim before As Integer = p.OnUI(Function() StatusLog.Length)
        p.Form.BeginInvoke(Sub() p.Form.tsbCBM.PerformClick())
        ProgramFixture.WaitFor(Function() If(p.OnUI(Function() StatusLog.Last().StartsWith("CBM Project Saved: ")), "", Nothing))
        Return p.OnUI(Function() StatusLog.Skip(before).ToArray())
    End Function

    Private Function Query(ByVal project As String, ByVal sql As String) As DataTable
        Return New CBMDBObject(p.OnUI(Function() pathCBMout) & project).GetDataTable(sql)
    End Function

    <Fact>
    Public Sub SendWritesEachRegimeIntoANewProject()
        p.OpenFiles("coast.rgm", "interior.rgm")
        ' The toolbar lies inside its panel, and a click on the button's middle reaches the button.
        Assert.True(p.OnUI(Function() p.Form.ToolStrip1.Parent.ClientRectangle.Contains(p.Form.ToolStrip1.Bounds)))
        Assert.Same(p.Form.tsbCBM, p.OnUI(Function() p.Form.ToolStrip1.GetItemAt(p.Form.tsbCBM.Bounds.X + 11, p.Form.tsbCBM.Bounds.Y + 11)))
        Dim log As String() = Send()
        Assert.Contains("Wrote Yield Curves", log)
        Dim project As String = log.Last().Substring("CBM Project Saved: ".Length)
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
    Public Sub ASpeciesThatNoMappingHoldsEndsTheWrite()
        IO.File.WriteAllText(IO.Path.Combine(ProgramFixture.DataFolder, "unknown.rgm"), IO.File.ReadAllText(IO.Path.Combine(ProgramFixture.DataFolder, "coast.rgm")).Replace("FDC", "XX"))
        p.OpenFiles("unknown.rgm")
        Dim log As String() = Send()
        Assert.Contains("Project not written: no default species type for 'XX'", log)
        Assert.DoesNotContain("Wrote Yield Curves", log)
    End Sub
End Class
