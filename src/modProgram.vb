' Holds program-wide settings, folder paths, code tables and the status log. SetPaths must run
' before any path field is used. It gives the user, program and temp folders a trailing separator
' and the app subfolder, and creates those folders. It then finds the CBM install through the
' registry to set the database and output folders, falling back to the program and user folders
' when CBM is absent. AddLog appends to StatusLog and mirrors the newest entry on the main form's
' status item.
Option Compare Text
Imports System.IO
Module modProgram
    Friend OnLoadDeleteTemp As Boolean = False
    Friend OnLoadOpenFiles As Boolean = True
    Friend OnExitDeleteTemp As Boolean = True
    Friend AppNameFile As String = "TIPSY-CBM"
    Friend FansierCurUserKey As String = "Software\Example Agency\" & AppNameFile ' HKEY_CURRENT_USER settings key
    Friend VersionType As String = "" ' Obsolete - can contain beta(for example). For nothing put ""
    Friend VersionDate As Date = Convert.ToDateTime("September 3, 2013", Globalization.CultureInfo.InvariantCulture)
    Friend pathProg As String = ""
    Friend pathTemp As String = ""
    Friend pathUser As String = ""
    Friend pathPlotsyTemp As String = ""
    Friend pathCBMout As String = ""
    Friend pathCBMdb As String = ""
    Friend pathCBMroot As String = ""


    ''' <summary>
    ''' Declared with upper bound -1, so it starts empty and the first append through GetUpperBound
    ''' + 1 lands at index 0.
    ''' </summary>
    Friend cRGM(-1) As modRegime.clsRegime
    ''' <summary>
    ''' Parallel to BECname: BECcode(i) is the short code for BECname(i), with 14 entries each, so
    ''' both arrays must be edited together.
    ''' </summary>
    Friend BECcode() As String = New String() {"AT", "BG", "BWBS", "CDF", "CWH", "ESSF", "ICH", "IDF", "MH", "MS", "PP", "SBPS", "SBS", "SWB"}
    Friend BECname() As String = New String() {"Alpine Tundra Interior", "Bunchgrass", "Boreal White and Black Spruce", "Coastal Douglas_fir", "Coastal Western Hemlock", "Engelmann Spruce - Subalpine Fir", "Interior Cedar - Hemlock", "Interior Douglas-fir", "Mountain Hemlock", "Montane Spruce", "Ponderosa Pine", "Sub_Boreal Pine - Spruce", "Sub_Boreal Spruce", "Spruce - Willow - Birch"}
    ''' <summary>
    ''' Parallel to SpecCBMname by index, with 19 entries each. Several codes share one name, e.g.
    ''' FDC and FDI both map to the Douglas-fir entry.
    ''' </summary>
    Friend SpecCode() As String = New String() {"FDC", "PLI", "HWC", "HWI", "SS", "CWC", "SW", "DR", "AT", "EP", "FDI", "PW", "PY", "LW", "BA", "HM", "SE", "BL", "CWI"}
    Friend SpecCBMname() As String = New String() {"Douglas-fir and Rocky Mountain Douglas-fir", "Lodgepole pine", "Western hemlock", "Western hemlock", "Sitka spruce", "Western redcedar", "White spruce", "Red alder", "Trembling aspen", "Alaska paper birch", "Douglas-fir and Rocky Mountain Douglas-fir", "Western white pine", "Ponderosa pine", "Western larch", "Amabilis fir", "Mountain hemlock", "Engelmann spruce", "Subalpine fir (or alpine fir)", "Western redcedar"}

    Friend StatusLog() As String = New String() {}
    ''' <summary>
    ''' Passing "." appends a dot to the newest entry instead of adding a new one, which shows
    ''' progress dots. This needs an earlier entry, because on an empty log the upper bound is -1.
    ''' Refresh repaints the form at once so the text shows during long work.
    ''' </summary>
    Friend Sub AddLog(ByVal txt As String, ByVal Refresh As Boolean)
        If txt = "." Then
            StatusLog(StatusLog.GetUpperBound(0)) = StatusLog(StatusLog.GetUpperBound(0)) & "."
            frmCBM.tooStatus.Text = StatusLog(StatusLog.GetUpperBound(0))
        Else
            ReDim Preserve StatusLog(StatusLog.GetUpperBound(0) + 1)
            StatusLog(StatusLog.GetUpperBound(0)) = txt
            frmCBM.tooStatus.Text = txt
        End If
        If Refresh Then frmCBM.Refresh()
    End Sub
    Friend Sub SetPaths()
        pathTemp = My.Computer.FileSystem.SpecialDirectories.Temp
        pathUser = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        pathProg = Application.StartupPath
        pathPlotsyTemp = My.Computer.FileSystem.SpecialDirectories.Temp
        ' A trailing separator is ensured before subfolder names are appended below.
        Dim sep As Char = Path.DirectorySeparatorChar
        If Not pathPlotsyTemp.EndsWith(sep) Then pathPlotsyTemp = pathPlotsyTemp & sep
        If Not pathProg.EndsWith(sep) Then pathProg = pathProg & sep
        If Not pathUser.EndsWith(sep) Then pathUser = pathUser & sep
        If Not pathTemp.EndsWith(sep) Then pathTemp = pathTemp & sep

        pathPlotsyTemp = pathPlotsyTemp & "PLOTSY" & sep
        ' E.g. a temp folder of C:\Tmp\ becomes C:\Tmp\TIPSY-CBM\. The trailing separator lets
        ' file names be appended directly.
        pathTemp = pathTemp & AppNameFile & sep
        pathUser = pathUser & AppNameFile & sep

        If Not Directory.Exists(pathPlotsyTemp) Then My.Computer.FileSystem.CreateDirectory(pathPlotsyTemp)
        If Not Directory.Exists(pathTemp) Then My.Computer.FileSystem.CreateDirectory(pathTemp)
        If Not Directory.Exists(pathUser) Then My.Computer.FileSystem.CreateDirectory(pathUser)


        ' The default value of the open command for CBM project files serves as the install
        ' marker. Without it, the database and output paths fall back to the program and user
        ' folders.
        Dim sd As Object = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\CBM Project File\shell\open\command", "", Nothing)
        If sd Is Nothing Then
            pathCBMroot = ""
            pathCBMdb = pathProg
            pathCBMout = pathUser
            MessageBox.Show("CBM doesn't seem to be installed on this machine.  Export to CBM will be disabled.")
        Else
            ' A value that starts with a double quote gives the text up to the next quote, element
            ' 1. A value without quotes is taken whole, and the folder is cut from it below.
            pathCBMroot = sd.ToString()
            If pathCBMroot.StartsWith("""") Then pathCBMroot = pathCBMroot.Split(New [Char]() {""""c})(1)
            ' Keeps everything up to and including the last separator, e.g. "C:\CBM\Tool.exe"
            ' gives "C:\CBM\".
            pathCBMroot = pathCBMroot.Substring(0, pathCBMroot.LastIndexOf(sep) + 1)
            ' Both folders end with a separator, but only the output folder is created here.
            pathCBMdb = pathCBMroot & "Admin" & sep & "DBs" & sep
            pathCBMout = pathCBMroot & "Projects" & sep & "TIPSY" & sep
            If Not Directory.Exists(pathCBMout) Then My.Computer.FileSystem.CreateDirectory(pathCBMout)
        End If

        If Not Directory.Exists(pathTemp) Then
            MessageBox.Show("Temp path wasn't created: " & pathTemp)
        Else
            If OnLoadDeleteTemp Then
                ' Files written in the last 30 seconds are kept, and older files in the temp
                ' folder are deleted.
                Dim d30 As Date = DateAdd(DateInterval.Second, -30, Now)
                Dim fls As String() = Directory.GetFiles(pathTemp, "*.*")
                For i As Integer = 0 To fls.GetUpperBound(0)
                    If File.GetLastWriteTime(fls(i)) < d30 Then File.Delete(fls(i))
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' List item whose ToString returns text, so list controls show the text while id carries the
    ''' key.
    ''' </summary>
    Public Class clsLstItm
        Public Sub New(ByVal text As String, ByVal id As String)
            Me.text = text
            Me.id = id
        End Sub
        Friend inuse As Integer = 0
        Friend text As String
        Friend id As String
        Friend width As Integer
        Friend nxt As Integer
        Public Overrides Function ToString() As String
            Return text
        End Function
    End Class
End Module
