Imports System.Threading

''' <summary>
''' Starts the program once, as its own Main does, on a UI thread of its own, and lets the tests
''' run code on that thread, where the modules' default form instance is the started window.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable
    Public Shared ReadOnly DataFolder As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(ProgramFixture).Assembly.Location), "data")
    Public ReadOnly Form As frmCBM
    Private ReadOnly ui As Thread
    ''' <summary>The dialog that the start showed.</summary>
    Public ReadOnly StartDialog As Form

    Public Sub New()
        ui = New Thread(Sub() Global.TIPSY_CBM.My.MyApplication.Main(New String() {}))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        StartDialog = CloseDialog()
        ' The watcher gets its folder at the end of the main window's Load.
        Form = WaitFor(Function() Application.OpenForms.OfType(Of frmCBM).FirstOrDefault(Function(f) f.watchTemp.Path <> ""))
    End Sub

    ''' <summary>
    ''' Ends the program through File > Exit, and checks that Exit deleted a regime file left in the
    ''' temp folder; a failure here is reported as the collection's cleanup failure.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dim left As String = OnUI(Function() pathTemp) & "left.rgm"
        IO.File.Copy(IO.Path.Combine(DataFolder, "coast.rgm"), left, True)
        WaitFor(Function() If(OnUI(Function() Form.lstRegime.Items.Cast(Of Object).Any(Function(i) i.ToString() = "left.rgm")), "", Nothing))
        Form.BeginInvoke(Sub() Form.tsmExit.PerformClick())
        ui.Join()
        Assert.False(IO.File.Exists(left), "File > Exit left " & left)
    End Sub

    ''' <summary>No regimes loaded, as at a start with an empty temp folder.</summary>
    Public Sub ClearRegimes()
        OnUI(Sub()
                 Form.lstRegime.Items.Clear()
                 cRGM = {}
             End Sub)
    End Sub

    ''' <summary>Opens the files through File > Open, as a user picks them in its dialog.</summary>
    Public Sub OpenFiles(ByVal ParamArray names() As String)
        For Each name As String In names
            IO.File.Copy(IO.Path.Combine(DataFolder, name), pathUser & name, True)
        Next
        Form.BeginInvoke(Sub() Form.tsmLoadRegime.PerformClick())
        Dim dialog As Form = WaitForDialog()
        dialog.Invoke(Sub()
                          Dim fileName As ComboBox = dialog.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "")
                          fileName.Text = String.Join(" ", names.Select(Function(n) """" & n & """"))
                          dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                      End Sub)
        WaitFor(Function() If(dialog.Visible, Nothing, dialog))
        OnUI(Sub() Application.DoEvents())
    End Sub

    ''' <summary>Runs the code on the program's UI thread.</summary>
    Public Function OnUI(Of T)(ByVal work As Func(Of T)) As T
        Return CType(Form.Invoke(work), T)
    End Function

    Public Sub OnUI(ByVal work As Action)
        Form.Invoke(work)
    End Sub

    ''' <summary>Writes a program that records in the file record the first argument it is run with.</summary>
    Public Shared Sub WriteRecorder(ByVal program As String, ByVal record As String)
        IO.File.WriteAllText(program, "#!/bin/sh" & vbLf & "printf %s ""$1"" > " & record & vbLf)
        Process.Start("chmod", "+x " & program).WaitForExit()
    End Sub

    ''' <summary>Waits for a dialog over the main window, then closes it and returns it.</summary>
    Public Shared Function CloseDialog() As Form
        Dim dialog As Form = WaitForDialog()
        dialog.Invoke(Sub() dialog.Close())
        Return dialog
    End Function

    Public Shared Function WaitForDialog() As Form
        Return WaitFor(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not TypeOf f Is frmCBM AndAlso f.Visible))
    End Function

    Public Shared Function WaitFor(Of T As Class)(ByVal found As Func(Of T)) As T
        Dim until As Date = Now.AddSeconds(20)
        Do
            Dim result As T = found()
            If result IsNot Nothing Then Return result
            If Now > until Then Throw New TimeoutException("waited 20 seconds")
            Thread.Sleep(50)
        Loop
    End Function
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class
