''' <summary>
''' The jobs of the main window, run on the started program as a user runs them.
''' </summary>
<Collection("Program")>
Public Class ProgramTests
    Private ReadOnly p As ProgramFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the list is emptied before every test even
    ''' though all tests share one running program.
    ''' </summary>
    Public Sub New(ByVal p As ProgramFixture)
        Me.p = p
        p.ClearRegimes()
    End Sub

    ''' <summary>
    ''' The start is expected to have shown a message box, which the fixture closed, while the model
    ''' root path stays empty. The combos are expected to be filled from the databases: five British
    ''' Columbia spatial units in this order, three UNFCCC land classes, Wildfire at index 1 of the
    ''' historic disturbances and Clearcut harvest at index 4 of the recent ones.
    ''' </summary>
    <Fact>
    Public Sub StartFillsTheCombosFromTheDatabases()
        Assert.Equal("", p.OnUI(Function() pathCBMroot))
        Assert.Contains("MessageBox", p.StartDialog.GetType().FullName)
        Dim spus As String() = p.OnUI(Function() p.Form.cmbSPU.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        Assert.Equal({"British Columbia - Boreal Cordillera", "British Columbia - Boreal Plains", "British Columbia - Montane Cordillera",
                      "British Columbia - Pacific Maritime", "British Columbia - Taiga Plains"}, spus)
        Assert.Equal("Forest land remaining forest land", p.OnUI(Function() p.Form.cmbUNFCCC.Items(0).ToString()))
        Assert.Equal(3, p.OnUI(Function() p.Form.cmbUNFCCC.Items.Count))
        Assert.Equal("Wildfire", p.OnUI(Function() p.Form.cmbDistHistoric.Items(1).ToString()))
        Assert.Equal("Clearcut harvest", p.OnUI(Function() p.Form.cmbDistRecent.Items(4).ToString()))
    End Sub

    <Fact>
    Public Sub OpenShowsEachRegimesValues()
        ' Both names go into one pick of the Open dialog, and the list keeps them in the order
        ' given.
        p.OpenFiles("coast.rgm", "interior.rgm")
        Assert.Equal({"coast.rgm", "interior.rgm"}, p.OnUI(Function() p.Form.lstRegime.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()))
        ' Changing the selection loads that regime's values into the controls, so each selection
        ' is followed by reads of that regime's values.
        p.OnUI(Sub() p.Form.lstRegime.SelectedIndex = 0)
        Assert.Equal(12.5D, p.OnUI(Function() p.Form.numArea.Value))
        Assert.Equal(60D, p.OnUI(Function() p.Form.numAgeHarvest.Value))
        Assert.Equal("British Columbia - Pacific Maritime", p.OnUI(Function() p.Form.cmbSPU.Text))
        ' The header text keeps the file's blank line and ends with a CRLF.
        Assert.Equal("Coastal Douglas-fir, planted" & vbCrLf & vbCrLf & "Site index 30" & vbCrLf, p.OnUI(Function() p.Form.txtHeader.Text))
        p.OnUI(Sub() p.Form.lstRegime.SelectedIndex = 1)
        Assert.Equal(1D, p.OnUI(Function() p.Form.numArea.Value))
        Assert.Equal("British Columbia - Boreal Plains", p.OnUI(Function() p.Form.cmbSPU.Text))
    End Sub

    ''' <summary>
    ''' COAST.RGM has the same contents as coast.rgm and differs only in its upper-case name, so the
    ''' name alone makes it fail. It must be left out of both the list and cRGM, and interior.rgm
    ''' must still load.
    ''' </summary>
    <Fact>
    Public Sub AFileThatFailsToLoadIsNotListed()
        IO.File.Copy(IO.Path.Combine(ProgramFixture.DataFolder, "coast.rgm"), IO.Path.Combine(ProgramFixture.DataFolder, "COAST.RGM"), True)
        p.OpenFiles("interior.rgm", "COAST.RGM")
        Assert.Equal({"interior.rgm"}, p.OnUI(Function() p.Form.lstRegime.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()))
        Assert.Equal("interior.rgm", p.OnUI(Function() cRGM.Single().filename))
    End Sub

    ''' <summary>
    ''' A new domain is needed because the module's shared values are set once per domain, and this
    ''' domain's are already set.
    ''' </summary>
    <Fact>
    Public Sub StartReadsItsVersionDateUnderAnotherCalendar()
        ' A domain of its own runs the program's module initializer again, under Saudi Arabia's culture.
        Dim domain As AppDomain = AppDomain.CreateDomain("ar-SA", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            domain.DoCallBack(AddressOf ReadVersionDateInArabic)
            ' The Date crosses back through the domain's data. It must be the Gregorian 3
            ' September 2013, the same date the About line shows, even though ar-SA's default
            ' calendar is not Gregorian.
            Assert.Equal(New Date(2013, 9, 3), domain.GetData("VersionDate"))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    Private Shared Sub ReadVersionDateInArabic()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ar-SA")
        Try
            ' Read through a delegate, whose body is compiled only when called, after the culture is set.
            Dim read As Func(Of Date) = Function() VersionDate
            AppDomain.CurrentDomain.SetData("VersionDate", read())
        Finally
            ' The read runs on the calling thread, so the caller's culture is put back even if the
            ' read throws.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub RegimeArrivingInTheTempFolderIsListed()
        IO.File.Copy(IO.Path.Combine(ProgramFixture.DataFolder, "coast.rgm"), p.OnUI(Function() pathTemp) & "arrived.rgm")
        ' The constructor emptied the list, so any item means the watcher has taken in the copied
        ' file. WaitFor gives up after 20 seconds.
        ProgramFixture.WaitFor(Function() If(p.OnUI(Function() p.Form.lstRegime.Items.Count) > 0, "", Nothing))
        Assert.Equal("arrived.rgm", p.OnUI(Function() p.Form.lstRegime.SelectedItem.ToString()))
        ' The arrival is selected and shown, with coast.rgm's area of 12.5.
        Assert.Equal(12.5D, p.OnUI(Function() p.Form.numArea.Value))
    End Sub

    <Fact>
    Public Sub EditingAValueAndRenamingARegime()
        p.OpenFiles("coast.rgm")
        p.OnUI(Sub()
                   ' Index 2 of the recent disturbances is Partial cut.
                   p.Form.cmbDistRecent.SelectedIndex = 2
                   ' Focus goes into the name box and then leaves it, the way a user finishes
                   ' typing. The test expects the new name in both cRGM and the list after that.
                   p.Form.txtRegimeName.Focus()
                   p.Form.txtRegimeName.Text = "coast, thinned"
                   p.Form.lstRegime.Focus()
               End Sub)
        Assert.Equal("Partial cut", p.OnUI(Function() GetUserValue(cRGM(0), gidDistRecent)))
        Assert.Equal("coast, thinned", p.OnUI(Function() cRGM(0).filename))
        Assert.Equal("coast, thinned", p.OnUI(Function() p.Form.lstRegime.Items(0).ToString()))
    End Sub

    <Fact>
    Public Sub StatusLabelOpensTheLog()
        p.OpenFiles("interior.rgm")
        p.Form.BeginInvoke(Sub() p.Form.tooStatus.PerformClick())
        Dim log As frmLog = CType(ProgramFixture.WaitForDialog(), frmLog)
        ' The items are read before the log window is closed.
        Dim shown As String() = p.OnUI(Function() log.lstLog.Items.Cast(Of String).ToArray())
        log.Invoke(Sub() log.Close())
        Assert.Equal(p.OnUI(Function() StatusLog), shown)
        ' The log line has two spaces between the file name and SPU.
        Assert.Contains("interior.rgm  SPU = 39", shown)
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionLineEachTimeItOpens()
        ' Under the test runner the program's My.Application.Info describes the runner, the entry
        ' assembly, so its version stands where a start shows TIPSY-CBM.exe's 1.00.
        Dim version As Version = p.OnUI(Function() Global.TIPSY_CBM.My.Application.Info.Version)
        ' The dialog is opened twice to check that a second opening still shows exactly the same
        ' line.
        For Each opening As Integer In {1, 2}
            p.Form.BeginInvoke(Sub() p.Form.tsmAbout.PerformClick())
            Dim about As frmAbout = CType(ProgramFixture.CloseDialog(), frmAbout)
            ProgramFixture.WaitFor(Function() If(about.Visible, Nothing, about))
            ' {1:00} pads the minor number to two digits, so version 1.0 gives "Version 1.00 -
            ' September 3, 2013".
            Assert.Equal(String.Format("Version {0}.{1:00} - September 3, 2013", version.Major, version.Minor), p.OnUI(Function() about.Version.Text))
        Next
    End Sub

    <Fact>
    Public Sub HelpHandsTheInstructionsToTheDesktopOpener()
        ' An xdg-open of the test's own records what the program hands it.
        Dim bin As String = IO.Path.Combine(IO.Path.GetTempPath(), "opener")
        IO.Directory.CreateDirectory(bin)
        Dim opened As String = IO.Path.Combine(bin, "opened")
        ProgramFixture.WriteRecorder(IO.Path.Combine(bin, "xdg-open"), opened)
        ' Putting the folder first in PATH makes the recorder be found before any real xdg-open.
        ' The change lasts for the rest of the test process.
        Environment.SetEnvironmentVariable("PATH", bin & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        p.Form.BeginInvoke(Sub() p.Form.tsmHelp.PerformClick())
        Dim pdf As String = ProgramFixture.WaitFor(Function() If(IO.File.Exists(opened), IO.File.ReadAllText(opened), Nothing))
        Assert.Equal(p.OnUI(Function() pathProg) & "TIPSY-CBM.pdf", pdf)
        ' A PDF file begins with "%PDF", so this checks that the path handed over is a real PDF
        ' and not only a name.
        Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf))
    End Sub
End Class
