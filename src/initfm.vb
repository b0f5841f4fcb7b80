' Main window of the desktop front end for a crop consumptive use model, where a scenario is
' opened, edited, run and reviewed. scenario_open loads a scenario file through openscen, and the
' flags it leaves in shared module state (gisflag, climgis, strucgis, iclim, ioption, iwatsup)
' decide which panels, lists and menus are shown or enabled. mnuRunSimulation_Click closes the
' other forms, launches the model executable and waits for it, and sets irun. The Paint handler
' then reads the log once to report success or failure. Output files are opened in an external
' editor by name from datapath plus scenario plus an extension.
Option Strict Off
Option Explicit On
Friend Class initfm
	Inherits System.Windows.Forms.Form
	
	Dim I As Short
	''' <summary>
	''' Tracks which list the two buttons have selected: 0 after Command3 (the climate station list)
	''' and 1 after Command2 (the structure list). scenario_open sets it to 1 when there is no
	''' climate map layer.
	''' </summary>
	Dim ilists As Short
	Dim id1 As Short
	''' <summary>
	''' Set to 1 just before the model is launched and cleared by the first Paint that follows, so
	''' the log is read only once per run.
	''' </summary>
	Dim irun As Short
	Private Sub initfm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is a local copy of the event's flag, so it must be written back at the end or the
        ' choice made here has no effect.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim frm As System.Windows.Forms.Form
        Dim ActiveFrms As Integer
        Dim ex As Exception
        ActiveFrms = 0
        ' Only forms that are visible and owned by this thread are counted, and this window is one
        ' of them, so a count above 1 means another form is still open. An exception while walking
        ' the collection is swallowed and the count so far is kept.
        Try
            For Each frm In My.Application.OpenForms
                If frm.Visible = True And frm.InvokeRequired = False Then
                    ActiveFrms = ActiveFrms + 1
                End If
            Next frm
        Catch ex
        End Try
        ' Whatever the close reason, the warning text is shown whenever more than one counted form
        ' is open; otherwise the user gets a plain confirmation.
        If (UnloadMode > CloseReason.None) And (ActiveFrms > 1) Then
            MyMsgBoxTitle = "Warning!"
            MyMsgBoxPrompt = "The system indicates that some forms may still be open. To avoid losing data, close all forms and save data before exiting StateCU.  Are you sure you want to exit StateCUI?"
        ElseIf (ActiveFrms > 1) Then
            MyMsgBoxTitle = "Warning!"
            MyMsgBoxPrompt = "The system indicates that some forms may still be open. To avoid losing data, close all forms and save data before exiting StateCU.  Are you sure you want to exit StateCUI?"
        Else
            MyMsgBoxTitle = Me.Text
            MyMsgBoxPrompt = "Are you sure you want to exit StateCUI?"
        End If
        MyMsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        If MyMsgBoxResponse = MsgBoxResult.No Then
            Cancel = True
        Else
            ' After the user confirms, every other form is closed, skipping the one whose Tag
            ' matches this window (set in initfm_Load) and any form that needs a cross-thread
            ' call. An exception ends the loop, but the exit still proceeds.
            Dim frm1 As System.Windows.Forms.Form
            Try
                For Each frm1 In My.Application.OpenForms
                    If frm1.Tag = Me.Tag Then
                    ElseIf frm1.InvokeRequired = True Then
                    Else
                        frm1.Close()
                    End If
                Next
            Catch ex1 As Exception
            End Try
            Cancel = False

            'Delete temporary state data from the past
            DeleteTempFiles()
        End If
        ' False lets the close continue; True keeps the window open when the user answered No.
        eventArgs.Cancel = cancel
    End Sub
    Public Sub mnuAboutMap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAboutMap.Click
        frmAboutMap.Show()
    End Sub
    Public Sub mnuAboutStateCU_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAboutStateCU.Click
        frmAboutStateCU.Show()
    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' The chosen button is painted with QBColor 14 (yellow) and the other with QBColor 7
        ' (light gray), so the active list is shown by colour as well as by ilists.
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        ilists = 0
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        ilists = 1
    End Sub
    Private Sub initfm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Public Sub inp1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles inp1.Click
        Dim tfilename As String
        ' The name is appended directly to datapath, so datapath must end with a path separator.
        ' For example, datapath "D:\data\" and scenario "run1" give "D:\data\run1.sum".
        tfilename = scenario & ".sum"
        If ExternalTextEditorExists = True Then
            If My.Computer.FileSystem.FileExists(datapath & tfilename) Then
                DisplayTextFileInEditor(datapath & tfilename)
            Else
                MyMsgBoxPrompt = "Input summary file does not exist, yet. Need to run simulation (StateCU model)."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If
    End Sub
    Public Sub cropm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cropm.Click
        Newcrop.ShowDialog()
    End Sub
    Public Sub mnuModelControlOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuModelControlOptions.Click
        ' iclim chooses the model control dialog: 0 gives the climate one, and any other value
        ' gives the structure one. A closed modal form is only hidden, so it is disposed and the
        ' next opening loads every option from the scenario open then.
        If iclim = 0 Then
            frmClimControl.ShowDialog()
            frmClimControl.Dispose()
        Else
            frmStrucControl.ShowDialog()
            frmStrucControl.Dispose()
        End If
    End Sub

    Public Sub exitm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles exitm.Click
        Me.Close()
    End Sub
    Public Sub mnuInputFileList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileList.Click
        'Load the information into the source dataset
        LoadRCUDataIntoSourceDataSet()
        'Check the information loaded into the source dataset
        CheckRCUDataInSourceDataSet()
        ' Reset before the dialog opens, so only a save made in this dialog reopens the scenario.
        ' Reopening runs scenario_open on scenfull, which rebuilds every panel and menu from the
        ' saved file.
        new_data_saved = False
        frmRCU2.ShowDialog()
        If new_data_saved = True Then
            If scenario_open(scenfull) Then
                Exit Sub
            End If
        End If

    End Sub
    Private Sub initfm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim installation_drive_letter As String

        'Determine the default drive letter for the installation
        'The installation location is based on where statecui.exe resides.
        'In this way, the installation does not have to be on the C:\CDSS...
        installation_drive_letter = Mid(Application.ExecutablePath, 2, 1)
        ' The second character is ":" only for a drive-letter path. For
        ' "D:\CDSS\StateCU\bin\statecui.exe" the drive is "D:", and the wizard folder becomes
        ' "D:\CDSS\Data\StateCUWizard\". A rooted POSIX path is a local installation whose drive
        ' is empty. Any other path, such as a UNC share, ends the program here.
        If installation_drive_letter <> ":" And Mid(Application.ExecutablePath, 1, 1) <> "/" Then
            MsgBox("StateCU must be run from a local installation (on a local drive).")
            End
        Else
            'Initialize the default installation drive letter in the Dimensions public module
            Dimensions.installation_drive_letter = If(installation_drive_letter = ":", Mid(Application.ExecutablePath, 1, 2), "")
            'Assign the StateCUWizard default scenario folder location
            WizardDefaultScenarioFolder = Dimensions.installation_drive_letter & "\CDSS\Data\StateCUWizard\"

            PublicFunctions.CDSSDataFolder = Dimensions.installation_drive_letter & "\CDSS\DATA"
            PublicFunctions.CDSSBINFolder = Dimensions.installation_drive_letter & "\CDSS\STATECU\BIN"

        End If
        ' The close logic in this form and in mnuRunSimulation_Click spares any form carrying this
        ' tag.
        Me.Tag = "TheMainStateCUIWindow"

        ' The list views are set to report view with a Name column and a narrow ID column. Both
        ' stay disabled until scenario_open finds map layers.
        ListView1.ColumnHeaders.Add(, , "Name", 110)
        ListView1.ColumnHeaders.Add(, , "ID", 30)
        ' Until a scenario is open, the summary and detailed-output entries are disabled, the map
        ' panels are hidden and only the start-up picture and legend panel show.
        inp1.Enabled = False
        tab1.Enabled = False
        IMAPCH = 0

        irun = 0

        ListView2.ColumnHeaders.Add(, , "Name", 120)
        ListView2.ColumnHeaders.Add(, , "ID", 30)
        ListView1.View = ComctlLib.ListViewConstants.lvwReport
        ListView2.View = ComctlLib.ListViewConstants.lvwReport
        isel = 0
        Command1.Enabled = False
        Command1.Visible = False
        Command2.Enabled = False

        Command3.Enabled = False

        ListView1.Enabled = False
        ListView2.Enabled = False
        Panel1.Visible = False
        Panel3.Visible = False
        Panel2.Visible = True
        ' Legend for the markers in the station lists: in data and on the map, in data only, or on
        ' the map only.
        Label7.Text = " +  In Data, On Map" & vbCrLf & " -  In Data, Not on Map" & vbCrLf & " *  Not in Data, On Map"
        Image1.Visible = True

        ProgressBar1.Visible = False
        ProgressBar1.Maximum = 900


        ' Starts as the folder holding the executable. It is the folder that output and log file
        ' names are joined to, and the model's working directory during a run.
        datapath = My.Application.Info.DirectoryPath


        mnuAboutMap.Visible = False
        ' The result is kept so that every file-viewing handler can refuse early with a message
        ' instead of trying to launch a missing editor.
        ExternalTextEditorExists = SetupExternalTextEditor()
        'Initialize the public data tables
        If bInitializeDataTables() Then
            'Populate the initialized data tables (in PublicFunctions.vb)
            If (bpopulatedatatables() = False) Then
                'Error populating data tables
                MsgBox("statecui.exe internal error. error populating data tables. initfm_Load")
                End
            End If
        Else
            'Error initializing data tables
            MsgBox("statecui.exe internal error. error initializing data tables. initfm_Load")
            End
        End If
    End Sub

    Private Sub initfm_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim logmsg As String
        Dim isuccess As Short
        If irun = 1 Then
            irun = 0
            ' A log name with a drive letter or a leading "/" is used as is. Otherwise it is
            ' joined to datapath, with a backslash added only when datapath lacks one, so
            ' "D:\data" and "D:\data\" both give "D:\data\statecu.log" for a log named
            ' "statecu.log".
            If Mid(logfile, 2, 1) = ":" Or Mid(logfile, 1, 1) = "/" Then
                FileOpen(2, logfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(2, datapath & logfile, OpenMode.Input)
                Else
                    FileOpen(2, datapath & "\" & logfile, OpenMode.Input)
                End If
            End If
            isuccess = 0
            ' Every line is read, and a match on any line marks the run successful. The test looks
            ' at characters 2 to 11, so a line such as " Successful termination" with one leading
            ' space matches, while one that starts in column 1 does not.
            Do While Not EOF(2)
                logmsg = LineInput(2)
                If Mid(logmsg, 2, 10) = "Successful" Then
                    isuccess = 1
                End If
            Loop
            FileClose(2)
            If isuccess = 0 Then
                ' ilogsw (1 after a run without a success line, 2 from the Results menu) is read
                ' only by frmFortranLog, the log window that ShowLogFile's editor display replaced;
                ' that window's caption for a failed run is set here.
                ilogsw = 1
                ' A run without a success line is reported in the status label and its log is
                ' opened for the user at once.
                Label6.Text = "Unsuccessful Simulation"
                ShowLogFile()
            Else
                Label6.Text = "Simulation Performed"
            End If
        End If

    End Sub
    Private Sub initfm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub
    Private Sub graph1_Click()

        ' Checks that the model output for the current option exists before anything is drawn.
        ' Only ioption 1 (.iwr) and 2 (.net) are checked, and they are looked up by bare name in
        ' the current directory rather than under datapath. Any other option does nothing.
        icul = 0
        Dim input_file As String
        Select Case ioption
            Case 1
                'obc
                input_file = Trim(scenario & ".iwr")
                If Not My.Computer.FileSystem.FileExists(input_file) Then
                    MsgBox("Output does not exist for this input" & Chr(10) & "Please perform simulation with Run button")
                    Exit Sub
                End If
            Case 2
                'NET
                input_file = Trim(scenario & ".net")
                If Not My.Computer.FileSystem.FileExists(input_file) Then
                    MsgBox("Output does not exist for this input" & Chr(10) & "Please perform simulation with Run button")
                    Exit Sub
                End If
        End Select
    End Sub

    Public Sub guim_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles guim.Click

    End Sub
    Public Sub mnuToolsLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsLog.Click
        ' Marks the log as requested from the menu rather than after a failed run.
        ilogsw = 2
        ' The log is looked for where ShowLogFile opens it, not in the current folder.
        If Not My.Computer.FileSystem.FileExists(datapath & logfile) Then
            MsgBox("Log file does not exist - rerun simulation.")
        Else
            ShowLogFile()
        End If
    End Sub
    Private Sub ListView1_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.ListViewEvents_ColumnClickEvent) Handles ListView1.ColumnClick
        Dim ColumnHeader As Object = eventArgs.columnHeader
        Label6.Text = ""
        ' ColumnHeader.Index counts from 1 and SortKey from 0, so clicking the second (ID) column
        ' sorts on key 1.
        ListView1.SortKey = ColumnHeader.Index - 1
        ListView1.Sorted = True
        ' ListItems also counts from 1, so this scrolls the first row after sorting back into
        ' view.
        ListView1.ListItems.Item(1).EnsureVisible()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.ListViewEvents_ColumnClickEvent) Handles ListView2.ColumnClick
        Dim ColumnHeader As Object = eventArgs.columnHeader
        Label6.Text = ""

        ListView2.SortKey = ColumnHeader.Index - 1
        ListView2.Sorted = True
        ListView2.ListItems.Item(1).EnsureVisible()
    End Sub

    Function scenario_open(ByRef rcu_file_name As String) As Boolean
        ' Temporary data left by any earlier scenario is deleted before the new one is read.
        DeleteTempFiles()
        ' Set to 1 beforehand so that openscen only has to clear it when the scenario has no map
        ' layers, which selects the branch below that hides the map panels.
        gisflag = 1
        If openscen(rcu_file_name) Then
            'Turn-off the map, structure and climate station stuff
            If gisflag = 0 Then
                Panel1.Visible = False
                Panel3.Visible = False
                mnuAboutMap.Visible = False
                Image1.Visible = True
                ListView1.Enabled = False
                ListView2.Enabled = False
                Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
                Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
                Command3.Enabled = False
                Command2.Enabled = False
                Command1.Visible = False
            Else
                mnuAboutMap.Visible = True
                ' The lists take the place of the start-up picture.
                Image1.Visible = False
                Panel3.Visible = True
                ListView1.Enabled = True
                Command1.Visible = True
                Command1.Enabled = True
                ' An empty climgis means no climate station layer, so that list and its button are
                ' hidden and the structure list becomes the selected one.
                If climgis = "" Then
                    Command3.Visible = False
                    ListView1.Visible = False
                    ilists = 1
                Else
                    Command3.Enabled = True
                    Command3.Visible = True
                    ListView1.Visible = True
                    ilists = 0
                End If

                If strucgis = "" Then
                    ListView2.Visible = False
                    Command2.Visible = False
                Else

                    ListView2.Enabled = True
                    ListView2.Visible = True
                    Command2.Enabled = True
                    Command2.Visible = True
                End If
                If climgis <> "" Or strucgis <> "" Then
                    Label7.Visible = True
                Else
                    Label7.Visible = False
                End If
            End If
            ' On a successful open, the data, run and results menus are enabled together. The
            ' structure information entry is offered only when iclim is not 0, matching the
            ' control dialog chosen in mnuModelControlOptions_Click.
            mnuData.Enabled = True
            mnuInputFileList.Enabled = True
            mnuInputFileList.Visible = True
            mnuModelControlOptions.Enabled = True
            mnuModelControlOptions.Visible = True
            cropm.Enabled = True
            cropm.Visible = True
            mnuClimStaInfo.Enabled = True
            mnuClimStaInfo.Visible = True
            tab1.Enabled = False
            If iclim = 0 Then
                mnuStrucInfo.Visible = False
                mnuStrucInfo.Enabled = False
            Else
                mnuStrucInfo.Visible = True
                mnuStrucInfo.Enabled = True
            End If
            mnuRun.Enabled = True
            mnuRunSimulation.Enabled = True
            mnuResults.Enabled = True
            inp1.Enabled = True

            'Open options come after the scenario is being opened
            EditNewScenarioFileToolStripMenuItem.Enabled = False
            EditExistingScenarioFileToolStripMenuItem.Enabled = False
            mnuFileOpen.Enabled = False
            CreateNewToolStripMenuItem.Enabled = False
            CloseStateCUScenarioToolStripMenuItem.Enabled = True
            CreateNewSubsetScenarioToolStripMenuItem.Enabled = True

            ' Only options 1 and 5 produce a detailed output file, and the button's caption names
            ' its extension. tab1_Click opens the same two files and ignores every other option.
            Select Case ioption
                Case 0
                    tab1.Enabled = False

                Case 1
                    tab1.Enabled = True
                    tab1.Text = "Detailed CU Output File (*.obc)"

                Case 2
                    tab1.Enabled = False

                Case 3
                    tab1.Enabled = False

                Case 4
                    tab1.Enabled = False

                Case 5
                    tab1.Enabled = True
                    tab1.Text = "Detailed CU Output File (*.opm)"

                Case Else
                    tab1.Enabled = False

            End Select


            'iwatsup = 0 - no detailed water budget or detailed 4 cat water budget output available
            'iwatsup = 1 - detailed water budget output (*.dwb) AND detailed 4 land category budget output (*.4wb) are available
            'iwatsup = 2 - detailed 4 land category budget output (*.4wb) ONLY is available
            'iwatsup = 4 - scenario water budget (*.swb) is available
            'iwatsup = 8 - detailed Agricultural M&I water budget output (*.opm) AND detailed 4 land category budget output (*.4wb) are available
            Select Case iwatsup
                Case 0
                    DetailedWaterBudget.Enabled = False
                    FourCatWaterBudget.Enabled = False
                    ScenarioWaterBudget.Enabled = False
                ' Values 1, 2 and 4 enable all three budget entries together. 0, 8 and any other
                ' value disable all three, and each handler still checks that its own file exists.
                Case 1, 2, 4
                    DetailedWaterBudget.Enabled = True
                    FourCatWaterBudget.Enabled = True
                    ScenarioWaterBudget.Enabled = True
                Case Else   'iwatsup = 8
                    DetailedWaterBudget.Enabled = False
                    FourCatWaterBudget.Enabled = False
                    ScenarioWaterBudget.Enabled = False
            End Select



        Else
            'Scenario did not open successfully
            Label6.Text = "Could not open scenario (" & scenario & "). Open a different scenario file."
        End If
    End Function

    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        CommonDialog1Open.Filter = "Response (*.rcu)|*.rcu|All Files (*.*)|*.*"
        CommonDialog1Open.FilterIndex = 1
        CommonDialog1Open.FileName = ""
        ' Browsing starts under the installation drive worked out in initfm_Load.
        CommonDialog1Open.InitialDirectory = Dimensions.installation_drive_letter & "\CDSS"
        ' The status text is set before the dialog opens, so it stays even if the user cancels. A
        ' chosen file is opened with scenario_open, which replaces this text with an error message
        ' if the open fails.
        Label6.Text = "Loading Input Files"
        If CommonDialog1Open.ShowDialog() = Windows.Forms.DialogResult.OK Then
            scenario_open(CommonDialog1Open.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired elsewhere. It shows the wizard modally,
    ''' unlike CreateNewToolStripMenuItem_Click.
    ''' </summary>
    Public Sub mnuDataCreateNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'Create the new scenario menu and run it.
        WizardIntroForm.ShowDialog()
    End Sub
    Public Sub mnuClimStaInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClimStaInfo.Click
        frmClimInfo_Alternative.ShowDialog()
    End Sub
    Public Sub mnuStrucInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStrucInfo.Click
        frmStrucInfo.ShowDialog()
    End Sub
    Public Sub tab1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tab1.Click
        Dim fxname As String
        ' Starts empty, so an ioption outside 0 to 5 leaves only datapath to be tested for
        ' existence.
        fxname = ""
        Select Case ioption
            Case 0
                Exit Sub
            Case 1
                fxname = scenario & ".obc"
            Case 2
                Exit Sub
            Case 3
                Exit Sub
            Case 4
                Exit Sub
            Case 5
                fxname = scenario & ".opm"

        End Select

        If ExternalTextEditorExists = True Then
            If My.Computer.FileSystem.FileExists(datapath & fxname) Then
                DisplayTextFileInEditor(datapath & fxname)
            Else
                MyMsgBoxPrompt = "Input summary file does not exist - run simulation"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If
    End Sub
    ''' <summary>
    ''' Opens scenario &amp; ".dwb" from datapath in the external editor. The menu entry is enabled
    ''' by scenario_open according to iwatsup.
    ''' </summary>
    Public Sub DetailedWaterBudget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DetailedWaterBudget.Click
        Dim fxname As String
        fxname = scenario & ".dwb"
        If ExternalTextEditorExists = True Then
            If My.Computer.FileSystem.FileExists(datapath & fxname) Then
                DisplayTextFileInEditor(datapath & fxname)
            Else
                MyMsgBoxPrompt = "Detailed Water Budget file (" & fxname & ") does not exist. Rerun simulation to output this file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If

    End Sub
    ''' <summary>
    ''' Same pattern as DetailedWaterBudget_Click, for the ".4wb" output.
    ''' </summary>
    Public Sub FourCatWaterBudget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FourCatWaterBudget.Click
        Dim fxname As String
        fxname = scenario & ".4wb"
        If ExternalTextEditorExists = True Then
            If My.Computer.FileSystem.FileExists(datapath & fxname) Then
                DisplayTextFileInEditor(datapath & fxname)
            Else
                MyMsgBoxPrompt = "Detailed Four Land Category Water Budget file (" & fxname & ") does not exist. Rerun simulation to output this file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as DetailedWaterBudget_Click, for the ".swb" output.
    ''' </summary>
    Public Sub ScenarioWaterBudget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ScenarioWaterBudget.Click
        Dim fxname As String
        fxname = scenario & ".swb"
        If ExternalTextEditorExists = True Then
            If My.Computer.FileSystem.FileExists(datapath & fxname) Then
                DisplayTextFileInEditor(datapath & fxname)
            Else
                MyMsgBoxPrompt = "Scenario Water Budget file (" & fxname & ") does not exist. Rerun simulation to output this file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If
    End Sub

    Public Sub mnuRunSimulation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRunSimulation.Click
        Dim frm As System.Windows.Forms.Form
        Dim modelCommand As String
        ' Option 2 is the only one that may run without a crop distribution file. For the others,
        ' the crop distribution form is opened instead and the run stops.
        If ioption <> 2 Then
            If cdsfile = "" Then
                MsgBox("Crop distribution data must be supplied.")
                frmCDS2.Show()
                Exit Sub
            End If
        End If

        ' This window counts as an open form, so the warning appears as soon as any other form is
        ' open. Answering No leaves everything untouched.
        If My.Application.OpenForms.Count > 1 Then
            MyMsgBoxTitle = "Warning!"
            MyMsgBoxPrompt = "The system indicates that some forms may still be open. All open forms are closed before running a simulation. To avoid losing data, you should close all forms and save data before running a simulation.  Are you sure you want to run the StateCU simulation model?"
            MyMsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
            If MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' A copy of the list is walked, as each Close takes its form out of OpenForms.
        For Each frm In New ArrayList(My.Application.OpenForms)
            If frm.Tag = Me.Tag Then
            Else
                frm.Close()
            End If
        Next

        ' The model is started in datapath so that its outputs and log land where the viewing
        ' handlers and the Paint handler look for them.
        My.Computer.FileSystem.CurrentDirectory = datapath
        ' The model executable is expected beside this program and receives the scenario name as
        ' its only argument, for example "...\statecu.exe run1".
        modelCommand = My.Application.Info.DirectoryPath + "\statecu.exe " + scenario

        ' Set before Shell, which waits for the model to exit because its Wait argument is True.
        ' When control returns, the next Paint sees irun = 1 and checks the log.
        irun = 1
        Dim retval As Integer = Shell(modelCommand, AppWinStyle.NormalFocus, True)
        ' A model run that shows no window of its own leaves nothing to repaint, so ask for it.
        Me.Invalidate()
    End Sub
    Public Sub wbsum_new_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles wbsum_new.Click
        frmWBSum_New.Show()
    End Sub


    Private Sub CreateNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewToolStripMenuItem.Click
        ' The wizard is shown modelessly and the main window is hidden while it runs.
        WizardIntroForm.Show()
        Me.Hide()
    End Sub

    Private Sub EditNewScenarioFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditNewScenarioFileToolStripMenuItem.Click
        'Load the information into the source dataset
        InitializeScenarioFileNames()
        LoadEmptyRCUDataIntoSourceDataSet()
        scenfull = ""
        frmRCU2.ShowDialog()
    End Sub

    Private Sub EditExistingScenarioFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditExistingScenarioFileToolStripMenuItem.Click
        'Pick the file, read it into the form for viewing

        CommonDialog1Open.Filter = "Response (*.rcu)|*.rcu|All Files (*.*)|*.*"
        CommonDialog1Open.FilterIndex = 1
        CommonDialog1Open.FileName = ""
        CommonDialog1Open.InitialDirectory = Dimensions.installation_drive_letter & "\CDSS"

        'Shows file open dialog and uses the filename
        If CommonDialog1Open.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'Load the information into the source dataset
            InitializeScenarioFileNames()
            ' File names are reset before the load and again after a successful one. scenfull is
            ' then set to the chosen path so the editor works on that file. A failed load only
            ' shows a message.
            If LoadRCUFileIntoSourceDataset(CommonDialog1Open.FileName) Then
                InitializeScenarioFileNames()
                scenfull = CommonDialog1Open.FileName
                frmRCU2.ShowDialog()
            Else
                MyMsgBoxPrompt = "Unable to open selected RCU file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        End If

    End Sub

    Private Sub CloseStateCUScenarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseStateCUScenarioToolStripMenuItem.Click
        ' Delegates the closing of the current scenario to initfm_scenario_close.
        initfm_scenario_close()
    End Sub

    Private Sub CreateNewSubsetScenarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewSubsetScenarioToolStripMenuItem.Click
        ' Opens the subset-scenario dialog modally. scenario_open enables its menu entry only
        ' after a scenario opens.
        frmCreateNew.ShowDialog()
    End Sub
End Class
