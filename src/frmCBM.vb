' Keeps a list of forest regimes loaded from regime files, shows the selected one in combo and
' number controls, and writes each edit back into that regime before it can be sent on with
' CreateDB. Regimes come from an open-file dialog, from the temp folder at start-up, or from new
' files the temp-folder watcher sees appear. The list's selected index is used directly as the
' index into cRGM, so list order must match cRGM order. curRegime and curRegimeID link the
' controls to the regime being edited. Option Compare Text makes the = and <> string tests here
' ignore case.
Option Compare Text

Public Class frmCBM


    Private Sub tsbCBM_Click(sender As Object, e As EventArgs) Handles tsbCBM.Click
        ' An empty cRGM array has an upper bound of -1, so this catches the case where no regime
        ' is loaded.
        If cRGM.GetUpperBound(0) < 0 Then
            MessageBox.Show( _
                "There are no regimes loaded!  " & _
                "Either load a regime or send one using the CBM toolbar button in TIPSY.", _
                "No Regimes to Transfer to CBM", _
                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Else
            CreateDB()
        End If
    End Sub

    Private Sub frmCBM_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'do some cleanup
        If OnExitDeleteTemp Then
            ' Only files with the regime extension are removed, and only when OnExitDeleteTemp is
            ' set.
            For Each fl As String In IO.Directory.GetFiles(pathTemp, "*" & ExtFileName(eFileType.Regime))
                IO.File.Delete(fl)
            Next
        End If
    End Sub

    Private Sub frmCBM_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Must run first because pathTemp, pathUser and pathCBMroot are all read later in this
        ' method.
        SetPaths()
        tsbCBM.Enabled = pathCBMroot <> ""   'not opening CBM if not installed


        AddGlobalVars()  'needed in all cases!!!
        LoadCBMdata()
        ' The combos are filled before any regime is shown, because SetCombo can only select items
        ' already in their lists.
        PopulateData()

        If OnLoadOpenFiles Then
            Dim files() As String = IO.Directory.GetFiles(pathTemp, "*" & ExtFileName(eFileType.Regime))
            For ii As Integer = 0 To files.GetUpperBound(0)
                ' Strips the folder so only the file name is left, which is the form AddTempFiles
                ' expects. For example, with pathTemp "C:\tmp\", the path "C:\tmp\r1" becomes
                ' "r1".
                files(ii) = files(ii).Substring(pathTemp.Length)
            Next
            If AddTempFiles(files) > 0 Then
                ' Selecting the last item raises SelectedIndexChanged, which shows that regime.
                lstRegime.SelectedIndex = lstRegime.Items.Count - 1
            End If
        End If

        UpdateButtons()

        Application.DoEvents()
        ' The watcher is turned on only after the start-up scan, so its Created handler deals only
        ' with files that arrive later.
        watchTemp.Path = pathTemp
        watchTemp.EnableRaisingEvents = True

    End Sub
    Private Function AddTempFiles(files() As String) As Integer
        ' Returns how many files loaded. For example, three names with one failing load give 2. A
        ' negative index from LoadRegimeFromTemp means failure, and that file is skipped.
        Dim retval As Integer = 0
        Dim ridx As Integer
        For ii As Integer = 0 To files.GetUpperBound(0)
            ridx = LoadRegimeFromTemp(pathTemp, files(ii))
            If ridx >= 0 Then
                lstRegime.Items.Add(New clsLstItm(files(ii), ridx.ToString("0")))
                retval += 1
            End If
        Next
        Return retval
    End Function
    Friend Sub PopulateData()

        ' AddRange appends to whatever the combos already hold.
        cmbUNFCCC.Items.AddRange(GlobalVars(gidUNFCCC).lst)
        cmbSPU.Items.AddRange(GlobalVars(gidSPU).lst)
        cmbDistHistoric.Items.AddRange(GlobalVars(gidDistHistoric).lst)
        cmbDistRecent.Items.AddRange(GlobalVars(gidDistRecent).lst)

    End Sub
    '
    'finds and sets to selected list item based on item ID
    '
    Private Sub SetCombo(cmb As ComboBox, ID As String)
        ' Every item is cast to clsLstItm, so these combos must hold nothing else. The first item
        ' whose id matches wins, and a failed search clears the selection.
        Dim itm As clsLstItm
        For Each itm In cmb.Items
            If itm.id = ID Then
                cmb.SelectedItem = itm
                Return
            End If
        Next

        cmb.SelectedIndex = -1  'set null if no items

    End Sub

    Private Sub tsbLoadRegime_Click(sender As Object, e As EventArgs) Handles tsbLoadRegime.Click, tsmLoadRegime.Click
        Dim fl As New OpenFileDialog
        fl.Filter = "Regime File (*" & ExtFileName(eFileType.Regime) & ")|*" & ExtFileName(eFileType.Regime)
        fl.Multiselect = True
        fl.FilterIndex = 1
        fl.InitialDirectory = pathUser
        If fl.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim id As String
            Dim sp As Integer
            For Each f As String In fl.FileNames
                ' With no separator, sp is -1, so the folder part is empty and the whole string
                ' becomes the name.
                sp = f.LastIndexOf(IO.Path.DirectorySeparatorChar)
                ' Splits at the last separator so the folder keeps its trailing separator, e.g.
                ' "C:\data\a" gives "C:\data\" and "a".
                id = LoadRegime(f.Substring(0, sp + 1), f.Substring(sp + 1)).ToString("0")
                ' A file that fails to load gives -1 and is not listed, as in AddTempFiles.
                If id <> "-1" Then lstRegime.Items.Add(New clsLstItm(f.Substring(sp + 1), id))
            Next

        End If
        ' This also runs when the dialog is cancelled. On an empty list, Count - 1 is -1, which
        ' clears the selection.
        lstRegime.SelectedIndex = lstRegime.Items.Count - 1
        fl.Dispose()

    End Sub

    Private Sub lstRegime_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstRegime.SelectedIndexChanged
        ShowRegime(lstRegime.SelectedIndex)
        UpdateButtons()
    End Sub

    Private Sub UpdateButtons()
        ' With nothing selected, the editing groups are hidden.
        grpBase.Visible = Not (lstRegime.SelectedIndex = -1)
        grpCBM.Visible = Not (lstRegime.SelectedIndex = -1)
        grpHeader.Visible = Not (lstRegime.SelectedIndex = -1)
        ' Stays off when CBM is not installed, as set at load.
        tsbCBM.Enabled = pathCBMroot <> "" AndAlso Not (lstRegime.SelectedIndex = -1)

    End Sub

    Private Sub ShowRegime(ID As Integer)

        ' These are cleared before the controls are refilled, so the change events raised while
        ' refilling see no current regime until the end of this method.
        curRegimeID = -1
        curRegime = Nothing
        If ID = -1 Then Return

        SetCombo(cmbSPU, GetUserValue(cRGM(ID), gidSPU))
        SetCombo(cmbUNFCCC, GetUserValue(cRGM(ID), gidUNFCCC))
        SetCombo(cmbDistHistoric, GetUserValue(cRGM(ID), gidDistHistoric))
        SetCombo(cmbDistRecent, GetUserValue(cRGM(ID), gidDistRecent))

        Dim tmp As String = GetUserValue(cRGM(ID), gidArea)
        ' A non-numeric area leaves the control showing its previous value.
        If IsNumeric(tmp) Then
            numArea.Value = Convert.ToDecimal(tmp)
        End If
        numAgeCurrent.Value = Convert.ToDecimal(GetUserValue(cRGM(ID), gidAgeCurrent))
        numAgeHarvest.Value = Convert.ToDecimal(GetUserValue(cRGM(ID), gidAgeHarvest))
        txtRegimeName.Text = cRGM(ID).filename
        txtHeader.Text = cRGM(ID).Header
        ' The regime is set last, once every control holds its values.
        curRegime = cRGM(ID)
        curRegimeID = ID

    End Sub

    Private Sub timStatus_Tick(sender As Object, e As EventArgs) Handles timStatus.Tick
        ShowStatus()
    End Sub

    Private Sub watchTemp_Created(sender As Object, e As IO.FileSystemEventArgs) Handles watchTemp.Created
        ' e.Name is relative to the watched folder, which matches what AddTempFiles expects.
        ' EndsWith is a .NET method, so Option Compare Text does not make it ignore case.
        If e.Name.EndsWith(ExtFileName(eFileType.Regime)) Then
            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
            Me.BringToFront()
            Dim f(0) As String
            f(0) = e.Name
            If AddTempFiles(f) > 0 Then
                lstRegime.SelectedIndex = lstRegime.Items.Count - 1
            End If
        End If
    End Sub

    Private Sub tooStatus_Click(sender As Object, e As EventArgs) Handles tooStatus.Click
        frmLog.ShowDialog()
    End Sub

    Private Sub cmbSPU_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSPU.SelectedIndexChanged
        ' The combos store the selected position, not the item id, as the regime value.
        addRegimeValue(curRegime, gidSPU, cmbSPU.SelectedIndex)
    End Sub
    Private Sub cmbUNFCCC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbUNFCCC.SelectedIndexChanged
        addRegimeValue(curRegime, gidUNFCCC, cmbUNFCCC.SelectedIndex)
    End Sub
    Private Sub cmbDistHistoric_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDistHistoric.SelectedIndexChanged
        addRegimeValue(curRegime, gidDistHistoric, cmbDistHistoric.SelectedIndex)
    End Sub
    Private Sub cmbDistRecent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDistRecent.SelectedIndexChanged
        addRegimeValue(curRegime, gidDistRecent, cmbDistRecent.SelectedIndex)
    End Sub

    Private Sub numAgeHarvest_Leave(sender As Object, e As EventArgs) Handles numAgeHarvest.Leave
        ' Number values are saved only when the control loses focus, formatted as text. For
        ' example, an area of 12.34 is stored as "12.3", and ages are stored as whole numbers.
        addRegimeValue(curRegime, gidAgeHarvest, numAgeHarvest.Value.ToString("0"))
    End Sub
    Private Sub numArea_Leave(sender As Object, e As EventArgs) Handles numArea.Leave
        addRegimeValue(curRegime, gidArea, numArea.Value.ToString("0.0"))
    End Sub
    Private Sub numAgeCurrent_Leave(sender As Object, e As EventArgs) Handles numAgeCurrent.Leave
        addRegimeValue(curRegime, gidAgeCurrent, numAgeCurrent.Value.ToString("0"))
    End Sub
    '
    'keeps track of current regime.
    'used to set values
    'set to -1 does not trigger setting of regime values
    Private curRegimeID As Integer = -1
    ''' <summary>
    ''' Points to cRGM(curRegimeID) while a regime is shown, and is Nothing otherwise.
    ''' </summary>
    Private curRegime As clsRegime = Nothing

    Private Sub tsmAbout_Click(sender As Object, e As EventArgs) Handles tsmAbout.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub txtRegimeName_Leave(sender As Object, e As EventArgs) Handles txtRegimeName.Leave
        If curRegimeID = -1 Then Return
        curRegime.filename = txtRegimeName.Text
        ' The rename is copied to the list item so the list shows the new file name.
        CType(lstRegime.SelectedItem, clsLstItm).text = curRegime.filename
        ' Clearing and then setting DisplayMember again makes the list re-read its items' text.
        lstRegime.DisplayMember = Nothing
        lstRegime.DisplayMember = Me.ToString
    End Sub

    Private Sub tsmExit_Click(sender As Object, e As EventArgs) Handles tsmExit.Click
        Me.Close()
    End Sub

    Private Sub tsmHelp_Click(sender As Object, e As EventArgs) Handles tsmHelp.Click
        ' Mono's Process.Start doesn't hand a document to the desktop's opener, so it is called here.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The path is wrapped in quote marks so a folder containing spaces is passed as one
            ' argument.
            Process.Start("xdg-open", Chr(34) & pathProg & "TIPSY-CBM.pdf" & Chr(34))
            Return
        End If
        Process.Start(pathProg & "TIPSY-CBM.pdf")
    End Sub
End Class
