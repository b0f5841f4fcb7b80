' Loads one scenario into the shared Dimensions state, starting from the path of its RCU file. The
' path is split into folder and names, ReadRCUFile and ReadRESERVEFFile are called, and the
' control, climate-station, structure, crop and frost file names are checked before any of them is
' parsed. Each data file is then opened in a fixed order: its header year range narrows
' intRecBegYr and intRecEndYr, and its records fill Dimensions arrays, the initfm lists or temp*
' copies written to the current folder. Rejected input shows a message box, calls
' initfm_scenario_close and returns False, while runtime errors jump to ReadError, which reports
' the file last named in Dimensions.openf.
Option Strict Off
Option Explicit On

Imports ComctlLib

Partial Module OpenScenario
    ''' <summary>
    ''' Returns True when every stage finishes. The parameter filename is only read here and must
    ''' contain ".rcu", matched in any letter case, for the name split below to work. The function
    ''' drives initfm controls directly: both list views, the progress bar, two warning labels,
    ''' inp1, Label6 and mnuToolsLog.
    ''' </summary>
    Public Function openscen(ByRef filename As String) As Boolean

        Dim ItemSta As Short
        ' Each *EndFlg belongs to one data-file section. It is 0 while station IDs of the first
        ' block are still being collected and becomes 1 once the first ID is met again, after
        ' which no further IDs are stored for that file.
        Dim dddEndFlg As Short
        ' intHdrFlag is reset to 0 at the start of each file section. The first non-comment line
        ' read while it is 0 is taken as the header, and every later line as data.
        Dim intHdrFlag As Short
        ' intFlagSta goes from 0 to 1 on the first data line, when ItemSta takes that line's
        ' leading 4-column value. It goes to 2 on the first line whose leading value differs,
        ' which is where pvhnum, ipynum and ddhnum stop counting.
        Dim intFlagSta As Short
        Dim kp As Short
        Dim intTotAnalysisYrs As Short
        ' icdssta holds the leading 4-column value of the first CDS data line; consecutive lines
        ' with that same value are taken as the first group of structures.
        Dim icdssta As Short
        Dim k As Short
        Dim coma As String
        Dim vapEndFlg As Short
        Dim solEndFlg As Short
        Dim wndEndFlg As Short
        Dim pdyEndFlg As Short
        Dim tmnEndFlg As Short
        Dim tmxEndFlg As Short
        Dim i As Short
        Dim j As Short
        Dim iday As Short
        ' Position of the last ":", "\" or "/" in filename, or 0 when there is none; everything up
        ' to and including it becomes datapath.
        Dim intFileSeparator As Short
        Dim intTotCharFilename As Short
        Dim inputline As String
        ' ItempID is the header flag for the TMP, PPT and FD readers: it is 0 until the header
        ' line has been consumed, then 1.
        Dim ItempID As Short
        Dim ItempeID As Short
        ' SetArray marks, by STR or CLI index, which entries a shape-file row matched (value 1),
        ' so the unmatched ones can be listed afterwards with a "-" prefix. As a local array it
        ' starts all zero on each call. The structure pass uses it first, and the climate pass
        ' clears indices 1..NumSta before reusing it. Unmatched DBF rows write to index 0, which
        ' the listing loops never visit.
        Dim SetArray(800) As Short
        ' iprevsta trails the CDS group value by one, so a new group is detected when the leading
        ' value moves two past it; see the acreage loop.
        Dim iprevsta As Short
        Dim itemp As Short
        ' DelPos is the length of the structure ID at the start of a DDR line: the characters
        ' before the first "." within columns 1-12, or 12 when there is no ".".
        Dim DelPos As Short

        ' From here on, every runtime error jumps to ReadError, whose message names
        ' Dimensions.openf. Examples are a data file that will not open, a failed CType or CSng of
        ' a text field, or an index past an array's bounds. This is why each stage assigns openf
        ' before opening its file.
        On Error GoTo ReadError

        ' The success path never sets the result again. It falls through to ReadError, where
        ' Err.Number is 0, so this True is what is returned.
        openscen = True

        Dim intTotRecsCCU As Short
        Dim istrorder As Short
        ' scenfull collects the names opened, each appended after a "|", e.g.
        ' "|C:\data\|basin.rcu|basin.ccu|..." for the example below. It is a local string,
        ' separate from Dimensions.scenfull, which holds the full RCU path.
        Dim scenfull As String = ""
        ' dbfpath is rebuilt for each shape file: the name from the RCU plus ".dbf", either as
        ' given when it is absolute or prefixed by gispath.
        Dim dbfpath As String

        ' The bar is shown and zeroed first so each stage below can set it; only the successful
        ' end of the load sets it back to 0 and hides it.
        initfm.ProgressBar1.Visible = True
        initfm.ProgressBar1.Enabled = True
        initfm.ProgressBar1.Value = 0

        ' Initialize variables
        InitializeScenarioFileNames()
        ' Both run before any file is read, and the stages below rely on the shared fields they
        ' prepare. Those stages treat intRecBegYr and intRecEndYr as not yet set while they read
        ' 0.
        InitializeScenarioVariables()

        ' Get base scenario name
        intFileSeparator = 0
        intTotCharFilename = 0
        ' Find the last ":", "\" or "/" so that datapath keeps its trailing separator. Example:
        ' "C:\data\basin.rcu" gives 8 and datapath "C:\data\".
        For i = 1 To Len(filename)
            ' Later matches overwrite earlier ones, so the last separator wins: "C:\a\b.rcu" gives
            ' 5, not 2 or 3.
            If Mid(filename, i, 1) = ":" Or Mid(filename, i, 1) = "\" Or Mid(filename, i, 1) = "/" Then
                intFileSeparator = i
            End If
        Next
        ' Text comparison finds ".rcu" in any letter case. For "C:\data\basin.rcu" InStr returns
        ' 14, so the count is 13. When the name holds no ".rcu", InStr gives 0 and the count
        ' becomes -1; the Mid below then gets a negative length and raises an error that lands in
        ' ReadError.
        intTotCharFilename = InStr(1, filename, ".rcu", CompareMethod.Text) - 1
        ' datapath keeps its trailing separator. That is why the openers below add "\" only when
        ' the path does not already end with one.
        Dimensions.datapath = Mid(filename, 1, intFileSeparator)
        ' Dimensions.scenfull holds the path exactly as passed in, and it is this path that
        ' ReadRCUFile is given below.
        Dimensions.scenfull = filename
        ' The length is counted from the separator to ".rcu": for "C:\data\basin.rcu",
        ' Mid(filename, 9, 13 - 8) gives "basin".
        Dimensions.scenario = Mid(filename, intFileSeparator + 1, intTotCharFilename - intFileSeparator)
        ' Here the length is the whole count, not the count after the separator, so Mid runs to
        ' the end of the string. The same example gives Mid(filename, 9, 13) = "basin.rcu",
        ' extension included.
        Dimensions.rcufile = Mid(filename, intFileSeparator + 1, intTotCharFilename)
        ' The bare names (rcufile, the temp* copies) resolve in the scenario folder, as they do on
        ' Windows, where the file dialog that picked the RCU made it the current folder.
        If Dimensions.datapath <> "" Then ChDir(Dimensions.datapath)
        ' Channel 1 is the one reused below for the TMP, PPT, FD, CDS, DDR, ADM and ADD files, so
        ' it is closed before the first of them is opened.
        FileClose(1)

        ' The folder and the RCU name head the list; every later stage appends the file it opens.
        scenfull = scenfull + "|" + Dimensions.datapath + "|" + Dimensions.rcufile

        ' Clear Flags
        Dimensions.gisflag = 0
        Dimensions.climflag = 0
        Dimensions.strucflag = 0
        Dimensions.divflag = 0
        Dimensions.hydroflag = 0
        Dimensions.stateflag = 0

        ' Both warning labels start hidden, and only the shape-file stages show them again. Label2
        ' appears when the structure DBF lacks its required columns, and Label1 when the
        ' climate-station DBF does.
        initfm.Label1.Visible = False ' specific message rather than generic label
        initfm.Label2.Visible = False ' specific message rather than generic label

        ' The checks below report a blank ccufile, clifile, strFile, cchfile or fdfile as "not
        ' defined in RCU file", so those names are expected to be set by this read.
        If Not ReadRCUFile(Dimensions.scenfull) Then
            Dimensions.MyMsgBoxPrompt = "Error: Failed reading RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)

            ' initfm_scenario_close is the common clean-up for every rejected input in this
            ' function, and each call is followed at once by Return False.
            initfm_scenario_close()

            Return False
        End If

        ' Runs after the RCU has been read and before the two lists are cleared and refilled by
        ' the shape-file stages below.
        process_shape_files()

        ' Both lists are emptied so a second scenario does not append to the first. ListView2
        ' later holds structures and ListView1 climate stations.
        initfm.ListView1.ListItems.Clear()
        initfm.ListView2.ListItems.Clear()

        ' Progress is set to fixed values, not added to: 100 after the RCU, 200 after the CCU, 300
        ' after the CLI and 350 after the STR. It then reaches 400, 500, 600, 700, 800, 850 and
        ' 875 as later stages finish.
        initfm.ProgressBar1.Value = 100

        ' Read canned reservoir names file (Reserved filenames)
        If Not ReadRESERVEFFile() Then
            ' Two boxes appear on this path. This first one shows whatever the shared MyMsgBox
            ' fields hold at this point, and the reserved-filenames message set below follows.
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            Dimensions.MyMsgBoxPrompt = "Error: Failed reading Reserved Filenames file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check Reserved Filenames"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)

            initfm_scenario_close()

            Return False
        End If

        ' strRepCrop(1..5) are cleared because CCU record 15 fills only as many entries as its
        ' count asks for; the rest keep "".
        Dimensions.strRepCrop(1) = ""
        Dimensions.strRepCrop(2) = ""
        Dimensions.strRepCrop(3) = ""
        Dimensions.strRepCrop(4) = ""
        Dimensions.strRepCrop(5) = ""

        ' idrain and imiss2 come from CCU records 19 and 20, so a control file that stops earlier
        ' leaves them at 0.
        Dimensions.idrain = 0
        Dimensions.imiss2 = 0

        ' Close control file
        FileClose(4)

        'control file (*.ccu)
        If Dimensions.ccufile = "" Then
            Dimensions.MyMsgBoxPrompt = "Error: Control file (CCU) is not defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If
        ' FileExists resolves a relative name against the current folder, which ChDir above set to
        ' datapath, so a name given relative to the scenario folder passes. Only the Else branch
        ' acts.
        If My.Computer.FileSystem.FileExists(Dimensions.ccufile) Then
        Else
            Dimensions.MyMsgBoxPrompt = "Error: Control file (CCU) does not exist as defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If

        'climate station file (*.cli)
        If Dimensions.clifile = "" Then
            Dimensions.MyMsgBoxPrompt = "Error: Climate station file (CLI) is not defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If
        ' Same two-step check as for the CCU: first a blank name, then a name that does not
        ' resolve. Only these five files are checked up front. The others are opened later without
        ' a check, and a failed open there goes to ReadError instead.
        If My.Computer.FileSystem.FileExists(Dimensions.clifile) Then
        Else
            Dimensions.MyMsgBoxPrompt = "Error: Climate station file (CLI) does not exist as defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If


        ' structure file (*.str)
        If Dimensions.strFile = "" Then
            Dimensions.MyMsgBoxPrompt = "Error: Structure file (STR) is not defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If
        ' Loading stops here when the structure file is missing. The STR arrays it fills are used
        ' by the structure list and the DDR matching below.
        If My.Computer.FileSystem.FileExists(Dimensions.strFile) Then
        Else
            Dimensions.MyMsgBoxPrompt = "Error: Structure file (STR) does not exist as defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If

        'crop characteristic file (*.cch)
        If Dimensions.cchfile = "" Then
            Dimensions.MyMsgBoxPrompt = "Error: Crop characteristics file (CCH) is not defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If
        ' The CCH file is only checked for existence here; no stage of this function opens it.
        If My.Computer.FileSystem.FileExists(Dimensions.cchfile) Then
        Else
            Dimensions.MyMsgBoxPrompt = "Error: Crop characteristics file (CCH) does not exist as defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If

        'frost dates file (*.fd)
        If Dimensions.fdfile = "" Then
            Dimensions.MyMsgBoxPrompt = "Error: Frost date file (FD) is not defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If
        ' The FD file checked here is opened after the PPT file. Unlike the TMP and PPT readers,
        ' its reader rejects station IDs missing from the CLI file.
        If My.Computer.FileSystem.FileExists(Dimensions.fdfile) Then
        Else
            Dimensions.MyMsgBoxPrompt = "Error: Frost date file (FD) does not exist as defined in RCU file."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check RCU File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False
        End If

        ' open control file (*.CCU)
        Dimensions.openf = Dimensions.ccufile
        ' openf names the file for the ReadError message. It is assigned before FileOpen so a
        ' failed open is reported under the right name.
        scenfull = scenfull + "|" + Dimensions.openf
        ' A name counts as absolute when its second character is ":" (as in "D:\x.ccu") or it
        ' starts with "/"; anything else is joined to datapath. With datapath "C:\data\" and
        ' "basin.ccu", the first inner branch opens "C:\data\basin.ccu"; with "C:\data", the
        ' second branch adds the "\". Every opener below uses this same rule.
        If Mid(Dimensions.ccufile, 2, 1) = ":" Or Mid(Dimensions.ccufile, 1, 1) = "/" Then
            FileOpen(4, Dimensions.ccufile, OpenMode.Input)
        Else
            If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                FileOpen(4, Dimensions.datapath & Dimensions.ccufile, OpenMode.Input)
            Else
                FileOpen(4, Dimensions.datapath & "\" & Dimensions.ccufile, OpenMode.Input)
            End If
        End If
        ' the ccu  file begins

        Dimensions.ioption = 0
        ' These three are reset before reading because the loop may stop before records 5, 7 or 8.
        ' An iclim of 0 or a short file leaves the later fields at their reset values.
        Dimensions.iclim = 0
        Dimensions.iwatsup = 0

        ' The CCU is positional: after "#" lines are skipped, the Nth remaining line is record N,
        ' and the Select below fixes its meaning. Lines consumed inside a record, such as the crop
        ' names after record 15, are not counted.
        intTotRecsCCU = 0
30:
        While Not EOF(4)
            inputline = LineInput(4)

            ' skip comment lines
            If Mid(inputline, 1, 1) = "#" Then GoTo ContinueWhileRecsCCU

            ' increment total record count
            intTotRecsCCU = intTotRecsCCU + 1

            ' Records 1-3 are free-text comment lines kept as they are. From record 4 on, each
            ' line is parsed, mostly from its first 4 columns with Val, so "   5" and "5   " both
            ' give 5 and a blank field gives 0.
            Select Case intTotRecsCCU
                Case 1
                    Dimensions.scencom1 = inputline
                Case 2
                    Dimensions.scencom2 = inputline
                Case 3
                    Dimensions.scencom3 = inputline
                Case 4
                    ' begin and end years for the analysis
                    i = 1  'Modified to make it compatible with Fortran Executable
32:
                    Do While Mid(inputline, i, 1) = " "
                        i = i + 1
                    Loop
                    ' Worked example: "  1950  2005" skips to column 3 and reads "1950", then
                    ' moves to column 7, skips to 9 and reads "2005". CType of a non-numeric field
                    ' raises an error that goes to ReadError.
                    Dimensions.intInpBegYr = CType(Mid(inputline, i, 4), Short)
                    i = i + 4
34:
                    Do While Mid(inputline, i, 1) = " "
                        i = i + 1
                    Loop
                    Dimensions.intInpEndYr = CType(Mid(inputline, i, 4), Short)
                Case 5
                    Dimensions.ioption = CType(Val(Mid(inputline, 1, 4)), Short)
                    ' Only CU methods 1 and 5 let loading go on. Methods 2, 3 and 4 are refused
                    ' with their own messages, and any other value is refused as invalid,
                    ' including the 0 that Val gives for a blank field.
                    Select Case Dimensions.ioption
                        Case 1 ' 1995 GMS Procedure
                        Case 2 ' Other
                            Dimensions.MyMsgBoxPrompt = "Error: StateCU GUI currently does not support opening 'Other' Scenario datesets (IOPTION=" & Dimensions.ioption & "). Select a different scenario (RCU) file."
                            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                            Dimensions.MyMsgBoxTitle = "Check CCU File"
                            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            initfm_scenario_close()
                            Return False
                        Case 3 ' 1995 BASINSTAT procedure
                            Dimensions.MyMsgBoxPrompt = "Error: StateCU GUI does not support the CU Method Flag in CCU file (IOPTION=" & Dimensions.ioption & "). Please correct or select a new scenario (RCU) file."
                            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                            Dimensions.MyMsgBoxTitle = "Check CCU File"
                            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            initfm_scenario_close()
                            Return False
                        Case 4 ' Other
                            Dimensions.MyMsgBoxPrompt = "Error: StateCU GUI does not support the CU Method Flag in CCU file (IOPTION=" & Dimensions.ioption & "). Please correct or select a new scenario (RCU) file."
                            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                            Dimensions.MyMsgBoxTitle = "Check CCU File"
                            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            initfm_scenario_close()
                            Return False
                        Case 5 ' CU table
                        Case Else
                            Dimensions.MyMsgBoxPrompt = "Error: Invalid CU Method Flag in CCU file (IOPTION=" & Dimensions.ioption & "). Please correct or select a new scenario (RCU) file."
                            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                            Dimensions.MyMsgBoxTitle = "Check CCU File"
                            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            initfm_scenario_close()
                            Return False
                    End Select
                Case 6
                    ' The effective-precipitation method is read from the first 4 columns and
                    ' decides how many of the three cn parameters are read from the rest of the
                    ' line. Every accepted branch assigns all three, zeroing the unused ones.
                    Dimensions.iprec = CType(Val(Mid(inputline, 1, 4)), Short)
                    ' set CN array same for all options
                    Select Case Dimensions.ioption
                        Case 1
                            ' With CU method 1, only effective-precipitation methods 0, 1 and 2
                            ' are accepted, all with zero parameters. Methods 3, 4 and 5 and
                            ' unknown values are reported as incompatible.
                            Select Case Dimensions.iprec
                                Case 0 ' No effective Precip
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 1 ' 1995 GMS curve function
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 2 ' 1995 BASINSTAT curve function
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 3 ' Maximum monthly value
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                                Case 4 ' Fraction of Precip
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                                Case 5 ' CU curve
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                                Case Else
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                            End Select
                        Case 2
                            Select Case Dimensions.iprec
                                Case 0
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 1
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                                Case 2
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                                Case 3
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                                Case 4
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                                Case 5
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                                Case Else
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                            End Select
                        Case 3
                            Select Case Dimensions.iprec
                                Case 0 ' No effective Precip
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 1 ' 1995 GMS curve function
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 2 ' 1995 BASINSTAT curve function
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 3 ' Maximum monthly value

                                    If Not GetOneNumberFromString(Mid(inputline, 5), Dimensions.cn(1)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip max value for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0

                                Case 4 ' Fraction of Precip

                                    If Not GetOneNumberFromString(Mid(inputline, 5), Dimensions.cn(1)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip fractional value for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0

                                Case 5 ' CU curve

                                    If Not GetThreeNumbersFromString(Mid(inputline, 5), Dimensions.cn(1), Dimensions.cn(2), Dimensions.cn(3)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading the three effective precip parameters for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                Case Else
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                            End Select
                        Case 4
                            Select Case Dimensions.iprec
                                Case 0 ' No effective Precip
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 1 ' 1995 GMS curve function
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 2 ' 1995 BASINSTAT curve function
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 3 ' Maximum monthly value

                                    If Not GetOneNumberFromString(Mid(inputline, 5), Dimensions.cn(1)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip max value for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0

                                Case 4 ' Fraction of Precip

                                    If Not GetOneNumberFromString(Mid(inputline, 5), Dimensions.cn(1)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip fractional value for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0

                                Case 5 ' CU curve

                                    If Not GetThreeNumbersFromString(Mid(inputline, 5), Dimensions.cn(1), Dimensions.cn(2), Dimensions.cn(3)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading the three effective precip parameters for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                Case Else
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                            End Select
                        Case 5
                            ' With CU method 5, every effective-precipitation method from 0 to 5
                            ' is accepted. Methods 0-2 need no parameters, 3 and 4 read one value
                            ' and 5 reads three, all from the text after column 4. For example, in
                            ' "   4  0.85" the text "  0.85" is what GetOneNumberFromString
                            ' receives.
                            Select Case Dimensions.iprec
                                Case 0 ' No effective Precip
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 1 ' 1995 GMS curve function
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 2 ' 1995 BASINSTAT curve function
                                    Dimensions.cn(1) = 0.0
                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0
                                Case 3 ' Maximum monthly value

                                    ' A false return from the helper is treated as unreadable
                                    ' input and stops loading with a message naming the method.
                                    If Not GetOneNumberFromString(Mid(inputline, 5), Dimensions.cn(1)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip max value for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0

                                Case 4 ' Fraction of Precip

                                    If Not GetOneNumberFromString(Mid(inputline, 5), Dimensions.cn(1)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip fractional value for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                    Dimensions.cn(2) = 0.0
                                    Dimensions.cn(3) = 0.0

                                Case 5 ' CU curve

                                    ' The three curve parameters go to cn(1), cn(2) and cn(3) in
                                    ' that order, and a false return rejects the file.
                                    If Not GetThreeNumbersFromString(Mid(inputline, 5), Dimensions.cn(1), Dimensions.cn(2), Dimensions.cn(3)) Then
                                        Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading the three effective precip parameters for method  " & Dimensions.iprec & "."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check CCU File"
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                        initfm_scenario_close()
                                        Return False
                                    End If

                                Case Else
                                    Dimensions.MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & Dimensions.iprec & " can not be used with CU method " & Dimensions.ioption & "."
                                    Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                    Dimensions.MyMsgBoxTitle = "Check CCU File"
                                    Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                                    initfm_scenario_close()
                                    Return False
                            End Select
                        Case Else
                            Dimensions.MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  CU method = " & Dimensions.ioption & "."
                            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                            Dimensions.MyMsgBoxTitle = "Check CCU File"
                            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            initfm_scenario_close()
                            Return False
                    End Select
                Case 7
                    Dimensions.iclim = CType(Val(Mid(inputline, 1, 4)), Short)
                    ' An iclim of 0 ends the CCU read here, so records 8 onward are never parsed
                    ' and iwatsup, idaily and the rest keep their reset values. Further down, the
                    ' same 0 skips every file from the PVH file through the ADD file.
                    If Dimensions.iclim = 0 Then Exit While
                Case 8
                    Dimensions.iwatsup = CType(Val(Mid(inputline, 1, 4)), Short)
                    ' ISUPLY values 0, 1, 2 and 4 are accepted, while 3 and anything else stop
                    ' loading. The value also gates later stages: 0 skips the PVH, IPY, DDH, DDD
                    ' and DDR files but not the ADM and ADD files.
                    Select Case Dimensions.iwatsup
                        Case 0
                        Case 1
                        Case 2
                        Case 4
                        Case Else
                            Dimensions.MyMsgBoxPrompt = "Error: Unsupported value of ISUPLY (" & Dimensions.iwatsup & ") in CCU file. Valid values are 0 (no water supply), 1 (supply limited), 2 (supply limited with water rights), and 4 (supply limited with ground water). Please edit the CCU file (" & Dimensions.ccufile & ")."
                            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                            Dimensions.MyMsgBoxTitle = "Check CCU File"
                            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            initfm_scenario_close()
                            Return False
                    End Select
                Case 9
                    Dimensions.inpsum = CType(Val(Mid(inputline, 1, 4)), Short)
                Case 10
                    ' A value of 2 is split into two settings: ismsw becomes 1 and ipresim becomes
                    ' 1. Values 0 and 1 keep ismsw and set ipresim to 0. Any other value keeps
                    ' ismsw as read and leaves ipresim as it was.
                    Dimensions.ismsw = CType(Val(Mid(inputline, 1, 4)), Short)
                    If Dimensions.ismsw = 0 Or Dimensions.ismsw = 1 Then
                        Dimensions.ipresim = 0
                    ElseIf Dimensions.ismsw = 2 Then
                        Dimensions.ipresim = 1
                        Dimensions.ismsw = 1
                    End If
                Case 11
                    ' Three 4-column fields at columns 1, 6 and 11, with one separator column
                    ' between them. CSng of the raw text raises an error on a blank or non-numeric
                    ' field, which ends in ReadError rather than giving 0.
                    Dimensions.is1 = CSng(Mid(inputline, 1, 4))
                    Dimensions.is2 = CSng(Mid(inputline, 6, 4))
                    Dimensions.is3 = CSng(Mid(inputline, 11, 4))
                Case 12
                    ' Converted with CType rather than Val, so unlike the Val fields, a blank
                    ' value here raises an error; records 19 and 20 behave the same way.
                    Dimensions.iprytsm = CType(Mid(inputline, 1, 4), Short)
                Case 13
                    ' Six columns are read here, unlike the 4-column fields around it, and Val
                    ' tolerates blanks and trailing text.
                    Dimensions.ismcar = CSng(Val(Mid(inputline, 1, 6)))
                Case 14
                    Dimensions.iout1 = CType(Val(GetFirstParameterFromString(inputline)), Short)
                    ' Codes 10-13 mean outputs 0-3 plus the crop/non-crop demand files, and
                    ' subtracting 10 keeps the base code: 12 becomes 2 and 14 becomes 4. The code
                    ' is taken as the first parameter of the line rather than from fixed columns.
                    ' An unknown code only warns: iout1 is set to 0 and loading continues.
                    Select Case Dimensions.iout1
                        Case 0, 1, 2, 3
                        Case 10, 11, 12, 13  ' Write Crop/Non-Crop Demand Files
                            Dimensions.iout1 = CType(Dimensions.iout1 - 10, Short)
                        Case 4 ' Write WBalance files
                            Dimensions.s4WBStrID = GetFirstParameterFromString(inputline)
                        Case 14 ' Write Crop/Non-Crop Demand Files and WBalance
                            Dimensions.iout1 = CType(Dimensions.iout1 - 10, Short)
                            Dimensions.s4WBStrID = GetFirstParameterFromString(inputline)
                        Case Else
                            Dimensions.MyMsgBoxPrompt = "Warning: Invalid value for output option (" & Dimensions.iout1 & ").  Should be 0,1,2,3 or 4. The output option has been reset to 0, but can be changed on the Output Options form."
                            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle)
                            Dimensions.MyMsgBoxTitle = "Check the CCU File"
                            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            Dimensions.iout1 = 0
                    End Select
                Case 15
                    ' iflood counts the crop-name lines that follow this record. They are read
                    ' here directly, so they are neither counted as records nor checked for "#".
                    ' With "   2", the next two lines fill strRepCrop(1) and (2) from their first
                    ' 20 columns, trimmed, and the line after them becomes record 16.
                    Dimensions.iflood = CType(Val(Mid(inputline, 1, 4)), Short)
                    If Dimensions.iflood > 0 Then
                        For i = 1 To Dimensions.iflood
                            inputline = LineInput(4)
                            Dimensions.strRepCrop(i) = Trim(Mid(inputline, 1, 20))
                        Next i
                    End If

                Case 16
                    Dimensions.iddc = CType(Val(Mid(inputline, 1, 4)), Short)
                Case 17
                    Dimensions.idaily = CType(Val(Mid(inputline, 1, 4)), Short)
                    ' Loading reaches record 17 only after record 8, so iwatsup is already known.
                    ' A daily flag of 0 combined with supply option 2 or 3 is replaced by 5.
                    If Dimensions.idaily = 0 And (Dimensions.iwatsup = 2 Or Dimensions.iwatsup = 3) Then
                        Dimensions.idaily = 5
                    End If
                Case 18
                    ' Kept as an 11-character string, not converted.
                    Dimensions.iwrad = Mid(inputline, 1, 11)
                Case 19
                    Dimensions.idrain = CType(Mid(inputline, 1, 4), Short)
                Case 20
                    Dimensions.imiss2 = CType(Mid(inputline, 1, 4), Short)
                Case Else
                    ' Records past 20 end the read, and the rest of the file is ignored.
                    Exit While
            End Select
ContinueWhileRecsCCU:
        End While

        ' close ccu file
36:
        ' Reached in two ways: at end of file, or through the Exit While for iclim = 0 or a record
        ' past 20.
        FileClose(4)

        ' update progress bar by 2 since finished reading CCU
        initfm.ProgressBar1.Value = 200

        ' Feb. 1996 (when iclim = 0 don't set flag for CLI file.
        Dimensions.NumSta = 0
        ' NumSta and NumStr are reset here because the CLI and STR readers below only add to them.
        Dimensions.NumStr = 0

        Dimensions.openf = Dimensions.clifile
        ' open climate station file and read in the information for each station
        scenfull = scenfull + "|" + Dimensions.openf
        If Mid(Dimensions.clifile, 2, 1) = ":" Or Mid(Dimensions.clifile, 1, 1) = "/" Then
            FileOpen(4, Dimensions.clifile, OpenMode.Input)
        Else
            If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                FileOpen(4, Dimensions.datapath & Dimensions.clifile, OpenMode.Input)
            Else
                FileOpen(4, Dimensions.datapath & "\" & Dimensions.clifile, OpenMode.Input)
            End If
        End If
        ' "-999" marks latitude slots 1-800 that no CLI line fills, so a slot past NumSta reads as
        ' unused.
        For i = 1 To 800
            Dimensions.StaLat(i) = "-999"
        Next i

40:
        While Not EOF(4)
            inputline = LineInput(4)

            ' skip comment lines
            If Mid(inputline, 1, 1) = "#" Then GoTo ContinueWhileRecsCLI

            ' Every non-comment line is a station, blank lines included. Fixed columns: ID 1-12,
            ' latitude 14-18, elevation 19-27, two location fields 30-49 and 50-57, name 60-83,
            ' and two height fields 84-89 and 90-95.
            Dimensions.NumSta = Dimensions.NumSta + 1
            Dimensions.StaID(Dimensions.NumSta) = Mid(inputline, 1, 12)
            Dimensions.StaName(Dimensions.NumSta) = Mid(inputline, 60, 24)

            ' Sta_IDName joins the ID and name columns as read, up to 36 characters. StaID is not
            ' trimmed either, so later comparisons against it must carry the same padding.
            Dimensions.Sta_IDName(Dimensions.NumSta) = Mid(inputline, 1, 12) & Mid(inputline, 60, 24)

            Dimensions.StaLat(Dimensions.NumSta) = Mid(inputline, 14, 5)
            Dimensions.StaElev(Dimensions.NumSta) = Mid(inputline, 19, 9)
            Dimensions.StaLoc1(Dimensions.NumSta) = Mid(inputline, 30, 20)
            Dimensions.StaLoc2(Dimensions.NumSta) = Mid(inputline, 50, 8)
            Dimensions.StaHt1(Dimensions.NumSta) = Mid(inputline, 84, 6)
            Dimensions.StaHt2(Dimensions.NumSta) = Mid(inputline, 90, 6)
ContinueWhileRecsCLI:
        End While


        ' close climate station file
42:
        FileClose(4)

        ' update progress bar by 1 since finished reading CLI
        initfm.ProgressBar1.Value = 300

        ' open and read station-structure weighting file
        Dimensions.openf = Dimensions.strFile
        scenfull = scenfull + "|" + Dimensions.openf
        If Mid(Dimensions.strFile, 2, 1) = ":" Or Mid(Dimensions.strFile, 1, 1) = "/" Then
            FileOpen(5, Dimensions.strFile, OpenMode.Input)
        Else
            If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                FileOpen(5, Dimensions.datapath & Dimensions.strFile, OpenMode.Input)
            Else
                FileOpen(5, Dimensions.datapath & "\" & Dimensions.strFile, OpenMode.Input)
            End If
        End If
        ' Unused structure slots keep "-999" as latitude, as the station slots do.
        For i = 1 To 800
            Dimensions.StrLat(i) = "-999"
        Next i
        ' The weighting fields are blanked for all 800 structures and their 5 station slots, so
        ' slots beyond a structure's own count hold "".
        For i = 1 To 800
            For j = 1 To 5
                Dimensions.WtdClimID(i, j) = ""
                Dimensions.TmpWt(i, j) = ""
                Dimensions.PptWt(i, j) = ""
            Next j
        Next i

50:
        While Not EOF(5)
            inputline = LineInput(5)

            ' skip comment lines
            If Mid(inputline, 1, 1) = "#" Then GoTo ContinueWhileRecsSTR

            ' Structure lines share the CLI column layout for ID, name, latitude, elevation and
            ' location. Columns 84-87 hold the number of weighting lines that follow, and columns
            ' 88-95 hold the soil field.
            Dimensions.NumStr = Dimensions.NumStr + 1
            Dimensions.StrID(Dimensions.NumStr) = Mid(inputline, 1, 12)
            Dimensions.StrName(Dimensions.NumStr) = Mid(inputline, 60, 24)

            Dimensions.Str_IDName(Dimensions.NumStr) = Mid(inputline, 1, 12) & Mid(inputline, 60, 24)

            Dimensions.StrLat(Dimensions.NumStr) = Mid(inputline, 14, 5)
            Dimensions.StrElev(Dimensions.NumStr) = Mid(inputline, 19, 9)
            Dimensions.StrLoc1(Dimensions.NumStr) = Mid(inputline, 30, 20)
            Dimensions.StrLoc2(Dimensions.NumStr) = Mid(inputline, 50, 8)

            Dimensions.NumWts(Dimensions.NumStr) = Mid(inputline, 84, 4)
            Dimensions.StrSoil(Dimensions.NumStr) = Mid(inputline, 88, 8)

            ' The count text is compared with 5 through implicit conversion under Option Strict
            ' Off. The limit matches the 5 slots per structure cleared above, and channel 5 is
            ' closed before returning.
            If Dimensions.NumWts(Dimensions.NumStr) > 5 Then
                Dimensions.MyMsgBoxPrompt = "Error:  More than 5 climate stations have been specified in the *.str file for weighting.  A maximum of 5 stations can be used."
                Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                Dimensions.MyMsgBoxTitle = "Check STR File"
                Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                FileClose(5)
                initfm_scenario_close()
                Return False
            End If

            ' Each weighting line is read directly, so it is not checked for "#". Its fields are
            ' station ID 1-12, temperature weight 14-18, precipitation weight 19-27, and the two
            ' orographic adjustments at 28-36 and 37-45, trimmed. With a count of 2, the next two
            ' lines fill slots (n,1) and (n,2), and the third line is the next structure.
            For j = 1 To CInt(Dimensions.NumWts(Dimensions.NumStr))
                inputline = LineInput(5)
                Dimensions.WtdClimID(Dimensions.NumStr, j) = Mid(inputline, 1, 12)
                Dimensions.TmpWt(Dimensions.NumStr, j) = Mid(inputline, 14, 5)
                Dimensions.PptWt(Dimensions.NumStr, j) = Mid(inputline, 19, 9)
                Dimensions.OroTmpAdj(Dimensions.NumStr, j) = Trim(Mid(inputline, 28, 9))
                Dimensions.OroPptAdj(Dimensions.NumStr, j) = Trim(Mid(inputline, 37, 9))
            Next j

ContinueWhileRecsSTR:
        End While

        ' close structure file
52:
        FileClose(5)

        initfm.ProgressBar1.Value = 350


        'New GIS Code
        'This code is utilized to establish a relationship between the RCU state variable in order to determine
        '   the order of the structures in the STR file and the GIS (shape) file attributes

        'structure shape file - based on RCU
        If Not Dimensions.strucgis = "" Then
            ' This stage runs only when the RCU names a structure shape file. Without one,
            ' ListView2 stays empty and divno is not set here.
            dbfpath = ""
            If (Mid(Dimensions.strucgis, 2, 1) = ":" Or Mid(Dimensions.strucgis, 1, 1) = "/") Then
                dbfpath = Dimensions.strucgis & ".dbf"
            Else
                If Mid(Dimensions.gispath, Len(Dimensions.gispath), 1) = "\" Then
                    dbfpath = Dimensions.gispath & Dimensions.strucgis & ".dbf"
                Else
                    dbfpath = Dimensions.gispath & "\" & Dimensions.strucgis & ".dbf"
                End If
            End If


            ' Cleared again right before it is refilled from the DBF and the STR arrays.
            initfm.ListView2.ListItems.Clear()
            With My.Computer.FileSystem
                If .FileExists(dbfpath) Then

                    ' The DBF is loaded from a copy named "s_t_r__.dbf" in the same folder, and
                    ' the copy is deleted afterwards, so the original is touched only by the copy
                    ' step.
                    Dim tempdbcopy As String = .GetFileInfo(dbfpath).DirectoryName & "\" & "s_t_r__" & ".dbf"

                    ' CopyFile without an overwrite flag raises an error when a file of the copy's
                    ' name already exists, and that error ends in ReadError.
                    .CopyFile(dbfpath, tempdbcopy)

                    Dim dbData As New System.Data.DataSet
                    If dbf_load_into_dataset(tempdbcopy, dbData) Then
                        With dbData
                            ' Exactly one table is expected. Any other count clears the dataset,
                            ' sets str_sync_ok to False and leaves ListView2 empty.
                            If .Tables.Count = 1 Then
                                With .Tables(0)
                                    ' A missing column gives Nothing from the Columns indexer.
                                    ' ID_LABEL6, ID_LABEL7 and NAME must all exist for str_sync_ok
                                    ' to become True.
                                    If (Not .Columns("ID_LABEL6") Is Nothing) And (Not .Columns("ID_LABEL7") Is Nothing) And (Not .Columns("NAME") Is Nothing) Then
                                        Dimensions.str_sync_ok = True
                                        initfm.Label2.Visible = False ' specific warning msg

                                        ' irowLV1 is the running list position and also the index
                                        ' used right after each Add, so additions must keep
                                        ' insertion order. irowLV2 to irowLV4 count the three
                                        ' kinds of entry.
                                        Dim irowLV1 As Integer = 0  'Row index for listview control
                                        Dim irowLV2 As Integer = 0  'Structures found in the STR file
                                        Dim irowLV3 As Integer = 0  'Structures only in the shape file
                                        Dim irowLV4 As Integer = 0  'Structures only in the STR file

                                        For Each row As DataRow In .Rows
                                            irowLV1 = irowLV1 + 1
                                            Dim iflag As Integer = 0
                                            Dim ID6 As String = Trim(row.Item("ID_LABEL6").ToString)  'Hec_id_lab
                                            Dim ID7 As String = Trim(row.Item("ID_LABEL7").ToString)  'Structure ID From Shape File
                                            Dim strucname As String = Trim(row.Item("NAME").ToString)
                                            Dim strName As String
                                            Dim ID_default As String
                                            Dim namedefault As String

                                            For j = 1 To Dimensions.NumStr
                                                ' STR IDs are compared trimmed. A 6-character ID is
                                                ' matched against ID_LABEL6, and any other length
                                                ' against ID_LABEL7.
                                                Dim temp_str_id As String = Trim(Mid(Dimensions.StrID(j), 1, 12))

                                                ' Exit Select leaves only the Select, not the For,
                                                ' so the scan goes on and the last STR entry that
                                                ' matches sets iflag; 0 means no match.
                                                Select Case Len(temp_str_id)
                                                    Case 6
                                                        If temp_str_id = ID6 Then
                                                            iflag = j
                                                            Exit Select
                                                        End If
                                                    Case 7
                                                        If temp_str_id = ID7 Then
                                                            iflag = j
                                                            Exit Select
                                                        End If
                                                    Case Else   '11 or HUC upstream
                                                        If temp_str_id = ID7 Then
                                                            iflag = j
                                                            Exit Select
                                                        End If
                                                End Select

                                            Next j

                                            ' A matched row is shown with a "+" prefix and the STR
                                            ' ID and name. An unmatched row gets "*" with the
                                            ' DBF's ID_LABEL7 and NAME. The item text is prefix,
                                            ' name and a closing ".", e.g. "+Ditch A.", with the
                                            ' ID in the first sub-item.
                                            If iflag > 0 Then
                                                irowLV2 = irowLV2 + 1
                                                'Set values for string
                                                ID_default = Trim(Dimensions.StrID(iflag))
                                                strName = Trim(Dimensions.StrName(iflag))
                                                namedefault = "+"
                                                ' Marks the STR entry as shown, so the pass below
                                                ' does not list it again.
                                                SetArray(iflag) = 1
                                            Else
                                                irowLV3 = irowLV3 + 1
                                                ID_default = ID7
                                                strName = strucname
                                                namedefault = "*"
                                                SetArray(iflag) = 0
                                            End If

                                            'add item in listview
                                            initfm.ListView2.ListItems.Add.Default = namedefault & strName & "."
                                            ' The item just added sits at irowLV1 because this
                                            ' list is filled in order. Its first sub-item holds
                                            ' the ID, and its Tag holds the same position.
                                            initfm.ListView2.ListItems(irowLV1).SubItems(1) = ID_default
                                            initfm.ListView2.ListItems(irowLV1).Tag = irowLV1

                                        Next row

                                        ' STR structures that no DBF row matched are appended with
                                        ' a "-" prefix. Worked example: 3 DBF rows of which 2
                                        ' match, plus 4 STR structures, give 3 + 2 = 5 items and
                                        ' divno 5.
                                        For j = 1 To Dimensions.NumStr
                                            If SetArray(j) = 0 Then
                                                irowLV1 = irowLV1 + 1
                                                irowLV4 = irowLV4 + 1

                                                Dim strName As String
                                                Dim ID_default As String = Trim(Dimensions.StrID(j))
                                                strName = Trim(Dimensions.StrName(j))
                                                Dim namedefault As String = "-"

                                                initfm.ListView2.ListItems.Add.Default = namedefault & strName & "."
                                                initfm.ListView2.ListItems(irowLV1).SubItems(1) = ID_default
                                                'NOTE: must be same as Index for set column
                                                initfm.ListView2.ListItems(irowLV1).Tag = irowLV1
                                            End If

                                        Next j

                                        ' divno is the total number of rows placed in ListView2,
                                        ' matched and unmatched alike.
                                        Dimensions.divno = CType(irowLV1, Short)

                                    Else
                                        ' Without the required columns no DBF row can be matched.
                                        ' This branch lists every STR structure with "-", because
                                        ' SetArray is still all zero here, and shows Label2 as a
                                        ' standing warning.
                                        Dimensions.str_sync_ok = False
                                        initfm.Label2.Visible = True ' specific warning msg
                                        Dimensions.MyMsgBoxPrompt = "Warning: Incompatible structure shape file format. 'ID_LABEL6', 'ID_LABEL7' and 'NAME' are required fields in DBF.  Structure list will not synchronize with map correctly."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check the structure shape file."
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)

                                        Dim irowLV1 As Integer = 0
                                        Dim irowLV2 As Integer = 0
                                        Dim irowLV3 As Integer = 0
                                        Dim irowLV4 As Integer = 0

                                        For j = 1 To Dimensions.NumStr
                                            If SetArray(j) = 0 Then
                                                irowLV1 = irowLV1 + 1
                                                irowLV4 = irowLV4 + 1
                                                Dim strucid As String = Trim(Dimensions.StrID(j))
                                                Dim strucname As String = Trim(Dimensions.StrName(j))
                                                Dim namedefault As String = "-"

                                                initfm.ListView2.ListItems.Add.Default = namedefault & strucname & "."
                                                initfm.ListView2.ListItems(irowLV1).SubItems(1) = strucid
                                                'NOTE: must be same as Index for set column
                                                initfm.ListView2.ListItems(irowLV1).Tag = irowLV1
                                            End If

                                        Next j

                                        Dimensions.divno = CType(irowLV1, Short)

                                    End If
                                End With

                            Else
                                Dimensions.str_sync_ok = False
                                .Clear()

                            End If
                            ' The dataset is cleared on every path once its rows have been used.
                            .Clear()
                        End With
                    End If
                    ' The temporary copy is deleted whether or not the load succeeded, as long as
                    ' no error was raised before this point.
                    .DeleteFile(tempdbcopy)
                Else
                    ' No DBF was found next to the shape-file name, so the list stays empty and
                    ' str_sync_ok is False.
                    Dimensions.str_sync_ok = False
                End If

            End With
            ' openf and the name list are updated only after the DBF work. An error inside that
            ' work is therefore reported under the name openf held before, the STR file.
            Dimensions.openf = Dimensions.strucgis
            scenfull = scenfull + "|" + Dimensions.openf
            initfm.ProgressBar1.Value = 400
        End If

69:
        'Sort list alphabetically
        initfm.ListView1.Sorted = True
        'Assign list to list name
        initfm.ListView1.View = ComctlLib.ListViewConstants.lvwReport
        'Assign list to list name
        initfm.Command3.Text = "Climate Stations"
        'Assign list to list name
        initfm.Command2.Text = "CU Structures"

        'List Box Button Initialization
        Dimensions.isel = 1
        Dimensions.inst = 0
        Dimensions.inst1 = 0

        ' With no TMP file the reader is skipped, and control goes straight to where channel 1 is
        ' closed.
        If Dimensions.tmpfile = "" Then
            GoTo 72
        End If
        Dimensions.openf = Dimensions.tmpfile
        scenfull = scenfull + "|" + Dimensions.openf
        'open TMP file and load into memory (does not load extension periods in years 2001-2003)
        If Mid(Dimensions.tmpfile, 2, 1) = ":" Or Mid(Dimensions.tmpfile, 1, 1) = "/" Then
            FileOpen(1, Dimensions.tmpfile, OpenMode.Input)
        Else
            If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                FileOpen(1, Dimensions.datapath & Dimensions.tmpfile, OpenMode.Input)
            Else
                FileOpen(1, Dimensions.datapath & "\" & Dimensions.tmpfile, OpenMode.Input)
            End If
        End If
        ' inumt counts TMP data lines. ItempID starts at 0, so the first non-comment line is
        ' treated as the header.
        Dimensions.inumt = 0
        ItempID = 0

70:
        While Not EOF(1)
            inputline = LineInput(1)

            ' skip comment lines
            If Mid(inputline, 1, 1) = "#" Then GoTo ContinueWhileTMP

            If ItempID = 0 Then
                ' Header layout shared by the TMP, PPT and FD files: begin year in columns 7-10,
                ' end year in 22-25, and year type CYR, WYR or IYR in 33-35.
                Dimensions.tmpyb = CType(Val(Mid(inputline, 7, 4)), Short)
                Dimensions.tmpye = CType(Val(Mid(inputline, 22, 4)), Short)

                If Mid(inputline, 33, 3) = "CYR" Then 'flag for 12-month calendar year
                    Dimensions.TmpYrFlg = 0
                ElseIf Mid(inputline, 33, 3) = "WYR" Then 'flag for water-use year
                    Dimensions.TmpYrFlg = 1
                ElseIf Mid(inputline, 33, 3) = "IYR" Then 'flag for irrigation year
                    Dimensions.TmpYrFlg = 2
                End If

                ' reset controling record year based upon tmp data year range
                ' 106 = WYR and 107 = IYR
                If Dimensions.TmpYrFlg = 1 Or Dimensions.TmpYrFlg = 2 Then

                    ' The first file to supply a year seeds each bound, since 0 means unset. Later
                    ' files can only raise the begin or lower the end, so the result is the
                    ' overlap of all ranges. For WYR and IYR data the range is narrowed by one
                    ' year at each end. Example: TMP as CYR 1950-2005, then FD as WYR 1952-2010,
                    ' gives 1953-2005.
                    If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.tmpyb + 1, Short)
                    If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.tmpye - 1, Short)

                    If Dimensions.tmpyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.tmpyb + 1, Short)
                    If Dimensions.tmpye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.tmpye - 1, Short)
                Else    ' reset controling record year based upon tmp data year range

                    ' Calendar-year data takes part with its years unchanged.
                    If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.tmpyb
                    If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.tmpye

                    If Dimensions.tmpyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.tmpyb
                    If Dimensions.tmpye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.tmpye
                End If

                ItempID = 1
            Else
                ' Each data line advances inumt even when its ID in columns 6-17 is not in the CLI
                ' file. A matching station records the line's ordinal, e.g. the 3rd data line
                ' gives idcodet = 3. If a station appears on several lines, the last one is kept.
                Dimensions.inumt = Dimensions.inumt + 1
                For i = 1 To Dimensions.NumSta
                    ' The comparison is untrimmed: the 12 characters read here must equal StaID
                    ' exactly as read from CLI columns 1-12, padding included.
                    If Mid(inputline, 6, 12) = Dimensions.StaID(i) Then
                        Dimensions.idcodet(i) = Dimensions.inumt
                        GoTo ContinueWhileTMP
                    End If
                Next i
            End If

ContinueWhileTMP:
        End While

        ' close temperature file
72:
        FileClose(1)

        ' inumc starts as the TMP data-line count and grows by one for every PPT and FD data line
        ' read below, so it ends as the total over the three files.
        Dimensions.inumc = Dimensions.inumt
        initfm.ProgressBar1.Value = 500

        ' open pptfile
        If Dimensions.pptfile = "" Then
            GoTo 82
        End If
        Dimensions.openf = Dimensions.pptfile
        scenfull = scenfull + "|" + Dimensions.openf
        If Mid(Dimensions.pptfile, 2, 1) = ":" Or Mid(Dimensions.pptfile, 1, 1) = "/" Then
            FileOpen(1, Dimensions.pptfile, OpenMode.Input)
        Else
            If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                FileOpen(1, Dimensions.datapath & Dimensions.pptfile, OpenMode.Input)
            Else
                FileOpen(1, Dimensions.datapath & "\" & Dimensions.pptfile, OpenMode.Input)
            End If
        End If
        ' inump counts PPT data lines and feeds idcodep the same way inumt feeds idcodet.
        Dimensions.inump = 0
        ItempID = 0
        ItempeID = 0

80:
        While Not EOF(1)
            inputline = LineInput(1)

            ' skip comment lines
            If Mid(inputline, 1, 1) = "#" Then GoTo ContinueWhilePPT

            If ItempID = 0 Then
                Dimensions.pptyb = CType(Val(Mid(inputline, 7, 4)), Short)
                Dimensions.pptye = CType(Val(Mid(inputline, 22, 4)), Short)

                If Mid(inputline, 33, 3) = "CYR" Then 'flag for 12-month calendar year
                    Dimensions.PptYrFlg = 0
                ElseIf Mid(inputline, 33, 3) = "WYR" Then
                    Dimensions.PptYrFlg = 1
                ElseIf Mid(inputline, 33, 3) = "IYR" Then
                    Dimensions.PptYrFlg = 2
                End If

                ' reset controling year record based upon ppt data year range
                ' 106 = WYR and 107 = IYR
                If Dimensions.PptYrFlg = 1 Or Dimensions.PptYrFlg = 2 Then

                    If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.pptyb + 1, Short)
                    If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.pptye - 1, Short)

                    If Dimensions.pptyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.pptyb + 1, Short)
                    If Dimensions.pptye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.pptye - 1, Short)
                Else    ' reset controling record year based upon ppt data year range

                    If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.pptyb
                    If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.pptye

                    If Dimensions.pptyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.pptyb
                    If Dimensions.pptye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.pptye
                End If


                ItempID = 1
            Else
                ' Mid returns "" here only when the line is shorter than 6 characters. Such a line
                ' ends the PPT read; a line of blanks does not.
                If Mid(inputline, 6, 12) = "" Then
                    Exit While
                End If
                Dimensions.inump = Dimensions.inump + 1
                Dimensions.inumc = Dimensions.inumc + 1
                For i = 1 To Dimensions.NumSta
                    If Mid(inputline, 6, 12) = Dimensions.StaID(i) Then
                        Dimensions.idcodep(i) = Dimensions.inump
                        GoTo ContinueWhilePPT
                    End If
                Next i
            End If

ContinueWhilePPT:
        End While

        ' close precipitation file
82:
        FileClose(1)

        ' open freeze file
        Dimensions.openf = Dimensions.fdfile
        scenfull = scenfull + "|" + Dimensions.openf
        If Mid(Dimensions.fdfile, 2, 1) = ":" Or Mid(Dimensions.fdfile, 1, 1) = "/" Then
            FileOpen(1, Dimensions.fdfile, OpenMode.Input)
        Else
            If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                FileOpen(1, Dimensions.datapath & Dimensions.fdfile, OpenMode.Input)
            Else
                FileOpen(1, Dimensions.datapath & "\" & Dimensions.fdfile, OpenMode.Input)
            End If
        End If
        Dimensions.inumf = 0
        ItempID = 0

90:
        While Not EOF(1)
            inputline = LineInput(1)

            ' skip comment lines
            If Mid(inputline, 1, 1) = "#" Then GoTo ContinueWhileFRZ

            ' The FD header is handled like the TMP one, and after it the GoTo moves straight to
            ' the next line instead of using an Else.
            If ItempID = 0 Then
                Dimensions.fdyb = CType(Val(Mid(inputline, 7, 4)), Short)
                Dimensions.fdye = CType(Val(Mid(inputline, 22, 4)), Short)

                If Mid(inputline, 33, 3) = "CYR" Then 'flag for 12-month calendar year
                    Dimensions.fdYrFlg = 0
                ElseIf Mid(inputline, 33, 3) = "WYR" Then 'flag for water-use year
                    Dimensions.fdYrFlg = 1
                ElseIf Mid(inputline, 33, 3) = "IYR" Then 'flag for irrigation year
                    Dimensions.fdYrFlg = 2
                End If

                ' reset controling year record based upon fd data year range
                ' 106 = WYR and 107 = IYR
                If Dimensions.fdYrFlg = 1 Or Dimensions.fdYrFlg = 2 Then

                    If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.fdyb + 1, Short)
                    If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.fdye - 1, Short)

                    If Dimensions.fdyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.fdyb + 1, Short)
                    If Dimensions.fdye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.fdye - 1, Short)
                Else    ' reset controling record year based upon fd data year range

                    If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.fdyb
                    If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.fdye

                    If Dimensions.fdyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.fdyb
                    If Dimensions.fdye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.fdye
                End If

                ItempID = 1
                GoTo ContinueWhileFRZ
            End If

            If Mid(inputline, 6, 12) = "" Then
                Exit While
            End If
            Dimensions.inumf = Dimensions.inumf + 1
            Dimensions.inumc = Dimensions.inumc + 1
            For i = 1 To Dimensions.NumSta
                If Mid(inputline, 6, 12) = Dimensions.StaID(i) Then
                    Dimensions.idcodef(i) = Dimensions.inumf
                    GoTo ContinueWhileFRZ
                End If
            Next i
            ' Unlike the TMP and PPT readers, a station ID missing from the CLI file is fatal
            ' here: the message names the ID and loading stops.
            Dimensions.MyMsgBoxPrompt = "Error:  Frost Data File: Found a climate station ( " & Mid(inputline, 6, 12) & " ) that is not in the climate station file.  The current version of the StateCU GUI requires the same climate stations to be in the frost date and climate station files."
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check FD File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            initfm_scenario_close()
            Return False

ContinueWhileFRZ:
        End While

        ' close freeze file
92:
        FileClose(1)

        initfm.ProgressBar1.Value = 600

        ' read in climate station shape files
        If Not Dimensions.climgis = "" Then
            'NOTE: Only reads shape file for data that was in file that may not match shape file
            '   need to read entire shape file for element definitions
            Dimensions.openf = Dimensions.climgis
            scenfull = scenfull + "|" + Dimensions.openf

            'establish climate station issue
            'NOTE: This is a test variable used to identify climate stations in the cli file but not in
            '   the shape file.
            For i = 1 To Dimensions.NumSta
                ' The structure pass may have set entries of SetArray, so indices 1..NumSta are
                ' cleared before the climate stations use it.
                SetArray(i) = 0
            Next

            istrorder = 0

            ' ListView1 is made unsorted for the fill below because each item is addressed by its
            ' insertion position right after Add. This overrides the earlier Sorted = True
            ' whenever a climate shape file is named.
            initfm.ListView1.Sorted = False

            If (Mid(Dimensions.climgis, 2, 1) = ":" Or Mid(Dimensions.climgis, 1, 1) = "/") Then
                dbfpath = Dimensions.climgis & ".dbf"
            Else
                If Mid(Dimensions.gispath, Len(Dimensions.gispath), 1) = "\" Then
                    dbfpath = Dimensions.gispath & Dimensions.climgis & ".dbf"
                Else
                    dbfpath = Dimensions.gispath & "\" & Dimensions.climgis & ".dbf"
                End If
            End If

            initfm.ListView1.ListItems.Clear()
            With My.Computer.FileSystem
                If .FileExists(dbfpath) Then
                    ' Same copy, load and delete pattern as the structure DBF, with the copy named
                    ' "c_l_i__.dbf" beside the original.
                    Dim tempdbcopy As String = .GetFileInfo(dbfpath).DirectoryName & "\" & "c_l_i__" & ".dbf"

                    .CopyFile(dbfpath, tempdbcopy)

                    Dim dbData As New System.Data.DataSet
                    If dbf_load_into_dataset(tempdbcopy, dbData) Then
                        With dbData

                            If .Tables.Count = 1 Then
                                With .Tables(0)

                                    ' STATION_ID and NAME must both exist for cli_sync_ok to
                                    ' become True.
                                    If (Not .Columns("STATION_ID") Is Nothing) And (Not .Columns("NAME") Is Nothing) Then
                                        Dimensions.cli_sync_ok = True
                                        initfm.Label1.Visible = False ' specific warning msg

                                        Dim irowLV1 As Integer = 0  'Current climate station row position
                                        Dim irowLV2 As Integer = 0  'Climate stations found in the CLI file
                                        Dim irowLV3 As Integer = 0  'Climate stations only in the shape file
                                        Dim irowLV4 As Integer = 0  'Climate stations only in the CLI file

                                        For Each row As DataRow In .Rows
                                            irowLV1 = irowLV1 + 1  'Row index
                                            Dim iflag As Integer = 0
                                            Dim staIDdbf As String = Trim(row.Item("STATION_ID").ToString)
                                            Dim staNamedbf As String = Trim(row.Item("NAME").ToString)
                                            Dim strName As String
                                            Dim id_default As String
                                            Dim namedefault As String

                                            ' Both Case branches compare the trimmed CLI ID with
                                            ' STATION_ID in the same way, whatever its length. As
                                            ' with structures, the last matching station wins.
                                            For j = 1 To Dimensions.NumSta
                                                Dim cmp_str As String = Trim(Mid(Dimensions.StaID(j), 1, 12))
                                                Select Case Len(cmp_str)
                                                    Case 4
                                                        If cmp_str = staIDdbf Then
                                                            iflag = j
                                                            Exit Select
                                                        End If
                                                    Case Else
                                                        If cmp_str = staIDdbf Then
                                                            iflag = j
                                                            Exit Select
                                                        End If
                                                End Select
                                            Next j

                                            ' Matched rows show "+" with the CLI ID and name, and
                                            ' unmatched rows show "*" with the DBF's STATION_ID
                                            ' and NAME. CLI stations that no row matched are
                                            ' appended afterwards with "-".
                                            If iflag > 0 Then
                                                irowLV2 = irowLV2 + 1
                                                'Set values
                                                id_default = Trim(Dimensions.StaID(iflag))
                                                strName = Trim(Dimensions.StaName(iflag))
                                                namedefault = "+"

                                                'Sets the value for the maintained array
                                                SetArray(iflag) = 1
                                            Else
                                                irowLV3 = irowLV3 + 1
                                                id_default = staIDdbf
                                                strName = staNamedbf
                                                namedefault = "*"

                                                'Sets the value for the maintained array
                                                SetArray(iflag) = 0
                                            End If

                                            'add item in listview
                                            initfm.ListView1.ListItems.Add.Default = namedefault & strName & "."
                                            initfm.ListView1.ListItems(irowLV1).SubItems(1) = id_default
                                            initfm.ListView1.ListItems(irowLV1).Tag = irowLV1
                                        Next row

                                        ' Example: a DBF of 10 rows matching 8 CLI stations, with
                                        ' 12 stations in the CLI file, gives 10 + 4 = 14 items and
                                        ' climno1 = 14.
                                        For j = 1 To Dimensions.NumSta
                                            If SetArray(j) = 0 Then
                                                irowLV1 = irowLV1 + 1
                                                irowLV4 = irowLV4 + 1

                                                Dim staname As String
                                                Dim id_in_cli As String = Trim(Dimensions.StaID(j))
                                                staname = Trim(Dimensions.StaName(j))
                                                Dim namedefault As String = "-"

                                                initfm.ListView1.ListItems.Add.Default = namedefault & staname & "."
                                                initfm.ListView1.ListItems(irowLV1).SubItems(1) = id_in_cli
                                                initfm.ListView1.ListItems(irowLV1).Tag = irowLV1
                                            End If
                                        Next j

                                        Dimensions.climno1 = CType(irowLV1, Short)
                                    Else
                                        ' Without the required columns every CLI station is listed
                                        ' with "-", since SetArray was cleared for 1..NumSta
                                        ' above, and Label1 stays visible as a warning.
                                        Dimensions.cli_sync_ok = False
                                        initfm.Label1.Visible = True ' specific warning msg

                                        Dimensions.MyMsgBoxPrompt = "Warning: Incompatible climate station shape file format. 'STATION_ID' and 'NAME' are required fields in DBF.  Climate station list will not synchronize with map correctly."
                                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                        Dimensions.MyMsgBoxTitle = "Check the climate station shape file."
                                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)


                                        Dim irowLV1 As Integer = 0
                                        Dim irowLV2 As Integer = 0
                                        Dim irowLV3 As Integer = 0
                                        Dim irowLV4 As Integer = 0

                                        'Add items not in dbf file
                                        For j = 1 To Dimensions.NumSta
                                            If SetArray(j) = 0 Then
                                                irowLV1 = irowLV1 + 1
                                                irowLV4 = irowLV4 + 1
                                                Dim staname As String
                                                Dim id_in_cli As String = Trim(Dimensions.StaID(j))
                                                staname = Trim(Dimensions.StaName(j))
                                                Dim namedefault As String = "-"

                                                initfm.ListView1.ListItems.Add.Default = namedefault & staname & "."
                                                initfm.ListView1.ListItems(irowLV1).SubItems(1) = id_in_cli
                                                initfm.ListView1.ListItems(irowLV1).Tag = irowLV1
                                            End If
                                        Next j

                                        Dimensions.climno1 = CType(irowLV1, Short)
                                    End If
                                End With

                            Else
                                Dimensions.cli_sync_ok = False
                                .Clear()

                            End If

                            .Clear()
                        End With

                    End If
                    .DeleteFile(tempdbcopy)
                Else
                    ' No DBF was found, so ListView1 stays empty and cli_sync_ok is False.
                    Dimensions.cli_sync_ok = False
                End If

            End With

            'END OF New GIS CODE

            Dimensions.climno = Dimensions.inumc
        End If

109:
        initfm.ProgressBar1.Value = 700

        ' open cds file
        Dimensions.openf = Dimensions.cdsfile
        scenfull = scenfull + "|" + Dimensions.openf
        If Mid(Dimensions.cdsfile, 2, 1) = ":" Or Mid(Dimensions.cdsfile, 1, 1) = "/" Then
            FileOpen(1, Dimensions.cdsfile, OpenMode.Input)
        Else
            If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                FileOpen(1, Dimensions.datapath & Dimensions.cdsfile, OpenMode.Input)
            Else
                FileOpen(1, Dimensions.datapath & "\" & Dimensions.cdsfile, OpenMode.Input)
            End If
        End If


        ' read in all structures for a station and store monthly data
        ' assume structures are only listed in one climate station

110:
        ' The outer loop only passes over "#" lines before the header. Once the header is read,
        ' its body ends with Exit While, so the header and everything after it are handled in a
        ' single pass.
        While Not EOF(1)
            inputline = LineInput(1)

            ' skip comment lines
            If Mid(inputline, 1, 1) = "#" Then Continue While

            ' Read begin and end years and year type
            Dimensions.cdsyb = CType(Val(Mid(inputline, 7, 4)), Short)
            ' Same header columns as the TMP file; cdsYearType keeps the raw three letters.
            Dimensions.cdsye = CType(Val(Mid(inputline, 22, 4)), Short)
            Dimensions.cdsYearType = Mid(inputline, 33, 3)

            ' An unknown or missing year type falls back to calendar years (flag 0).
            Select Case Dimensions.cdsYearType
                Case Is = "CYR"  'flag for 12-month calendar year
                    Dimensions.cdsYrFlg = 0
                Case Is = "WYR"
                    Dimensions.cdsYrFlg = 1
                Case Is = "IYR"
                    Dimensions.cdsYrFlg = 2
                Case Else ' want default to calendar year
                    Dimensions.cdsYrFlg = 0
            End Select

            ' Read mon1,line1 or first station ID for this climate station
            inputline = LineInput(1)
            ' The line after the header is taken as the first data line without a "#" check. Its
            ' leading value opens the first group, and its ID (columns 6-17) and acreage (columns
            ' 36-45) go to slot 1.
            icdssta = CType(Val(Mid(inputline, 1, 4)), Short)

            Dimensions.cdsNumStr = 1
            Dimensions.StrCDSIDName(Dimensions.cdsNumStr) = Mid(inputline, 6, 12)
            Dimensions.StrCDSAcreage(Dimensions.cdsNumStr, 1) = CSng(Val(Mid(inputline, 36, 10)))

111:
            ' Collects the rest of the first group. Lines beginning with a space are skipped, and
            ' the first line with a different leading value ends the loop.
            Do
                inputline = LineInput(1)

                ' Lines starting with a space are skipped in both acreage loops, so a data line's
                ' leading value must begin in column 1.
                If Mid(inputline, 1, 1) = " " Then
                    Continue Do
                End If

                If Val(Mid(inputline, 1, 4)) <> icdssta Then
                    Exit Do
                End If

                ' store cds id, name, and acreage
                Dimensions.cdsNumStr = Dimensions.cdsNumStr + 1
                Dimensions.StrCDSIDName(Dimensions.cdsNumStr) = Mid(inputline, 6, 12)
                Dimensions.StrCDSAcreage(Dimensions.cdsNumStr, 1) = CSng(Val(Mid(inputline, 36, 10)))
            Loop

            ' This is the first line of the second group. Its acreage belongs to structure 1 in
            ' column 2, which is why k starts at 2 below.
            Dimensions.StrCDSAcreage(1, 2) = CSng(Val(Mid(inputline, 36, 10)))

            ' first line of data for a station has been input
            iprevsta = icdssta
            k = 2

113:
            While Not EOF(1)
                ' additional lines of data for a station to be input

                inputline = LineInput(1)

                If Mid(inputline, 1, 1) = " " Then
                    Continue While
                End If

                itemp = CType(Val(Mid(inputline, 1, 4)), Short)
                ' Column = value - cdsyb + 1, row = k. Worked example with cdsyb 1950 and three
                ' structures per group: the 1950 lines fill rows 1-3 of column 1, and the first
                ' 1951 line filled (1,2) above. With k = 2, the next 1951 lines fill (2,2) and
                ' (3,2). The first 1952 line is two past iprevsta 1950, so k restarts at 1,
                ' iprevsta becomes 1951 and (1,3) is filled.
                If itemp - iprevsta > 1 Then
                    k = 1
                    iprevsta = itemp - 1  'this is to correct for different stations not having a constant number of structures
                End If

                Dimensions.StrCDSAcreage(k, itemp - Dimensions.cdsyb + 1) = CSng(Val(Mid(inputline, 36, 10)))
                k = k + 1
            End While

            ' initialize control dates
114:
            ' The CDS year range narrows intRecBegYr and intRecEndYr only after all acreage lines
            ' are read; the other files do this on their header line.
            If Dimensions.cdsYrFlg = 1 Or Dimensions.cdsYrFlg = 2 Then
                ' reset controling year record based upon cds data year range

                If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.cdsyb + 1, Short)
                If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.cdsye - 1, Short)

                If Dimensions.cdsyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.cdsyb + 1, Short)
                If Dimensions.cdsye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.cdsye - 1, Short)

            Else
                ' reset controling year record based upon cds data year range

                If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.cdsyb
                If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.cdsye

                If Dimensions.cdsyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.cdsyb
                If Dimensions.cdsye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.cdsye
            End If

            Exit While
        End While

        ' close cds file
112:
        FileClose(1)

        initfm.ProgressBar1.Value = 800

        ' ======================================================================================
        ' open maximum temperature file
        ' ======================================================================================

        If Not Dimensions.tmxfile = "" Then
            Dimensions.openf = Dimensions.tmxfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.tmxfile, 2, 1) = ":" Or Mid(Dimensions.tmxfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.tmxfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.tmxfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.tmxfile, OpenMode.Input)
                End If
            End If
            ' Data lines are copied to "temptmx", a relative name that lands in the current folder
            ' set by ChDir, each cut to 280 characters. Channel 13 is shared by all these temp
            ' copies and closed after each section.
            FileOpen(13, "temptmx", OpenMode.Output)
            ' read and store in memory monthly maximum temperature data

            Dimensions.tmxnum = 0
            ' tmxnum counts the distinct station IDs of the first block, and tmxnumt counts every
            ' data line.
            Dimensions.tmxnumt = 0
            tmxEndFlg = 0
            intHdrFlag = 0
            intFlagSta = 0

330:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    ' Header fields: the first 40 characters as the comment, begin month in
                    ' columns 1-5, begin year 7-10, end month 19-20 and end year 22-25. Only "WYR"
                    ' in columns 33-35 shifts the years; any other type is taken as calendar
                    ' years.
                    Dimensions.tmxcom = Left(inputline, 40)
                    Dimensions.tmxmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.tmxyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.tmxme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.tmxye = CType(Val(Mid(inputline, 22, 4)), Short)

                    ' 3 letter year indicator
                    If Mid(inputline, 33, 3) = "WYR" Then
                        Dimensions.tmxwyr = 1
                    Else
                        Dimensions.tmxwyr = 0
                    End If
                    ' reset controling record year based upon max temp data year range
                    If Dimensions.tmxwyr = 1 Then
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.tmxyb + 1, Short)
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.tmxye - 1, Short)

                        If Dimensions.tmxyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.tmxyb + 1, Short)
                        If Dimensions.tmxye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.tmxye - 1, Short)
                    Else    ' reset controling record year based upon max temp data year range
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.tmxyb
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.tmxye

                        If Dimensions.tmxyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.tmxyb
                        If Dimensions.tmxye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.tmxye
                    End If
                    intHdrFlag = 1
                Else
                    ' ItemSta and kp follow the first block of lines sharing a leading value.
                    ' intFlagSta turns 2 at the first line that differs, and this tracking then
                    ' stops.
                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        intFlagSta = 1
                    End If

                    ' ItemSta is compared with Val of the first 4 columns as a number, so "  12"
                    ' and "12  " count as the same value.
                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then

                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        kp = CType(Val(Mid(inputline, 5, 4)), Short)   ' year
                    Else
                        intFlagSta = 2
                    End If

                    Dimensions.tmxnumt = Dimensions.tmxnumt + 1
                    ' Station order is learned from the first block. The first data line's ID
                    ' (columns 10-21) becomes tmxID(1), each following line adds a new ID, and the
                    ' first reappearance of tmxID(1) sets tmxEndFlg and stops collection. Example:
                    ' lines for A, B, C, then A again give tmxnum 3 and idcodetmx 1, 2 and 3 for
                    ' those stations.
                    If Dimensions.tmxnum = 0 And tmxEndFlg = 0 Then
                        Dimensions.tmxnum = 1
                        Dimensions.tmxID(Dimensions.tmxnum) = Mid(inputline, 10, 12)
                        For i = 1 To Dimensions.NumSta
                            If Dimensions.tmxID(Dimensions.tmxnum) = Dimensions.StaID(i) Then
                                Dimensions.idcodetmx(i) = Dimensions.tmxnum
                                GoTo 331
                            End If
                        Next i
                        ' An ID missing from the CLI file is reported but not fatal: the line is
                        ' still written to the copy and reading goes on.
                        Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in TMX data file (" & Dimensions.tmxID(Dimensions.tmxnum) & ") that is not in the CLI file."
                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                        Dimensions.MyMsgBoxTitle = "Check TMX File"
                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                    Else
                        If tmxEndFlg = 0 Then
                            If Mid(inputline, 10, 12) = Dimensions.tmxID(1) Then
                                tmxEndFlg = 1
                            Else
                                Dimensions.tmxnum = Dimensions.tmxnum + 1
                                Dimensions.tmxID(Dimensions.tmxnum) = Mid(inputline, 10, 12)
                                For i = 1 To Dimensions.NumSta
                                    If Dimensions.tmxID(Dimensions.tmxnum) = Dimensions.StaID(i) Then
                                        Dimensions.idcodetmx(i) = Dimensions.tmxnum
                                        GoTo 331
                                    End If
                                Next i
                                Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in TMX data file (" & Dimensions.tmxID(Dimensions.tmxnum) & ") that is not in the CLI file."
                                Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                Dimensions.MyMsgBoxTitle = "Check TMX File"
                                Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            End If
                        End If
                    End If
                    ' Write to new file
331:
                    ' Every data line reaches this write, whether or not its ID was found; header
                    ' and "#" lines are not copied.
                    PrintLine(13, Left(inputline, 280))
                End If
            End While

        End If
        ' close maximum temperature file
332:
        ' Channels 2 and 13 are closed here whether or not the TMX section ran.
        FileClose(2)
        ' close fixed struct file
        FileClose(13)

        ' ======================================================================================
        ' open minimum temperature file
        ' ======================================================================================

        If Not Dimensions.tmnfile = "" Then
            Dimensions.openf = Dimensions.tmnfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.tmnfile, 2, 1) = ":" Or Mid(Dimensions.tmnfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.tmnfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.tmnfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.tmnfile, OpenMode.Input)
                End If
            End If
            ' The minimum-temperature section repeats the TMX one with the tmn fields, idcodetmn
            ' and the copy "temptmn".
            FileOpen(13, "temptmn", OpenMode.Output)
            ' read and store in memory monthly minimum temperature data

            Dimensions.tmnnum = 0
            Dimensions.tmnnumt = 0
            tmnEndFlg = 0
            intHdrFlag = 0
            intFlagSta = 0

340:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then Continue While

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.tmncom = Left(inputline, 40)
                    Dimensions.tmnmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.tmnyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.tmnme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.tmnye = CType(Val(Mid(inputline, 22, 4)), Short)
                    ' 3 letter year indicator
                    If Mid(inputline, 33, 3) = "WYR" Then
                        Dimensions.tmnwyr = 1
                    Else
                        Dimensions.tmnwyr = 0
                    End If

                    ' reset controling record year based upon min temp data year range
                    If Dimensions.tmnwyr = 1 Then
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.tmnyb + 1, Short)
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.tmnye - 1, Short)

                        If Dimensions.tmnyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.tmnyb + 1, Short)
                        If Dimensions.tmnye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.tmnye - 1, Short)
                    Else    ' reset controling record year based upon min temp data year range
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.tmnyb
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.tmnye

                        If Dimensions.tmnyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.tmnyb
                        If Dimensions.tmnye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.tmnye
                    End If
                    intHdrFlag = 1
                Else
                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        intFlagSta = 1
                    End If

                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then

                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        kp = CType(Val(Mid(inputline, 5, 4)), Short)   ' year
                    Else
                        intFlagSta = 2
                    End If
                    Dimensions.tmnnumt = Dimensions.tmnnumt + 1
                    If Dimensions.tmnnum = 0 And tmnEndFlg = 0 Then
                        Dimensions.tmnnum = 1
                        Dimensions.tmnID(Dimensions.tmnnum) = Mid(inputline, 10, 12)
                        For i = 1 To Dimensions.NumSta
                            If Dimensions.tmnID(Dimensions.tmnnum) = Dimensions.StaID(i) Then
                                Dimensions.idcodetmn(i) = Dimensions.tmnnum
                                GoTo 341
                            End If
                        Next i
                        Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in tmn data file (" & Dimensions.tmnID(Dimensions.tmnnum) & ") that is not in the CLI file."
                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                        Dimensions.MyMsgBoxTitle = "Check TMN File"
                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                    Else
                        If tmnEndFlg = 0 Then
                            ' Once tmnEndFlg is 1, the remaining lines are only counted and
                            ' copied, and their IDs are no longer compared.
                            If Mid(inputline, 10, 12) = Dimensions.tmnID(1) Then
                                tmnEndFlg = 1
                            Else
                                Dimensions.tmnnum = Dimensions.tmnnum + 1
                                Dimensions.tmnID(Dimensions.tmnnum) = Mid(inputline, 10, 12)
                                For i = 1 To Dimensions.NumSta
                                    If Dimensions.tmnID(Dimensions.tmnnum) = Dimensions.StaID(i) Then
                                        Dimensions.idcodetmn(i) = Dimensions.tmnnum
                                        GoTo 341
                                    End If
                                Next i
                                Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in tmn data file (" & Dimensions.tmnID(Dimensions.tmnnum) & ") that is not in the CLI file."
                                Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                Dimensions.MyMsgBoxTitle = "Check TMN File"
                                Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            End If
                        End If
                    End If
                    ' Write to new file
341:
                    PrintLine(13, Left(inputline, 280))
                End If
            End While

        End If
        ' close minimum temperature file
342:
        FileClose(2)
        ' close fixed struct file
        FileClose(13)

        ' ======================================================================================
        ' open precipitation file
        ' ======================================================================================

        If Not Dimensions.pdyfile = "" Then
            Dimensions.openf = Dimensions.pdyfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.pdyfile, 2, 1) = ":" Or Mid(Dimensions.pdyfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.pdyfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.pdyfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.pdyfile, OpenMode.Input)
                End If
            End If
            ' Precipitation data for this section is copied to "temppdy", and its station order
            ' fills pdyID and idcodepdy the same way as for TMX.
            FileOpen(13, "temppdy", OpenMode.Output)
            ' read and store in memory monthly precipitation data

            Dimensions.pdynum = 0
            Dimensions.pdynumt = 0
            pdyEndFlg = 0
            intHdrFlag = 0
            intFlagSta = 0

350:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.pdycom = Left(inputline, 40)
                    Dimensions.pdymb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.pdyyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.pdyme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.pdyye = CType(Val(Mid(inputline, 22, 4)), Short)
                    ' 3 letter year indicator
                    If Mid(inputline, 33, 3) = "WYR" Then
                        Dimensions.pdywyr = 1
                    Else
                        Dimensions.pdywyr = 0
                    End If

                    ' reset controling record year based upon pdy data year range
                    If Dimensions.pdywyr = 1 Then
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.pdyyb + 1, Short)
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.pdyye - 1, Short)

                        If Dimensions.pdyyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.pdyyb + 1, Short)
                        If Dimensions.pdyye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.pdyye - 1, Short)
                    Else    ' reset controling record year based upon pdy data year range
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.pdyyb
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.pdyye

                        If Dimensions.pdyyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.pdyyb
                        If Dimensions.pdyye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.pdyye
                    End If
                    intHdrFlag = 1
                Else

                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        intFlagSta = 1
                    End If

                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then

                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        kp = CType(Val(Mid(inputline, 5, 4)), Short)   ' year
                    Else
                        intFlagSta = 2
                    End If
                    Dimensions.pdynumt = Dimensions.pdynumt + 1
                    If Dimensions.pdynum = 0 And pdyEndFlg = 0 Then
                        Dimensions.pdynum = 1
                        Dimensions.pdyID(Dimensions.pdynum) = Mid(inputline, 10, 12)
                        For i = 1 To Dimensions.NumSta
                            If Dimensions.pdyID(Dimensions.pdynum) = Dimensions.StaID(i) Then
                                Dimensions.idcodepdy(i) = Dimensions.pdynum
                                GoTo 351
                            End If
                        Next i
                        Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in pdy data file (" & Dimensions.pdyID(Dimensions.pdynum) & ") that is not in the CLI file."
                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                        Dimensions.MyMsgBoxTitle = "Check PDY File"
                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                    Else
                        If pdyEndFlg = 0 Then
                            ' Only a return to pdyID(1) ends collection, so the order check relies
                            ' on every block starting with the same station. An ID repeated before
                            ' that point is stored again under a new number.
                            If Mid(inputline, 10, 12) = Dimensions.pdyID(1) Then
                                pdyEndFlg = 1
                            Else
                                Dimensions.pdynum = Dimensions.pdynum + 1
                                Dimensions.pdyID(Dimensions.pdynum) = Mid(inputline, 10, 12)
                                For i = 1 To Dimensions.NumSta
                                    If Dimensions.pdyID(Dimensions.pdynum) = Dimensions.StaID(i) Then
                                        Dimensions.idcodepdy(i) = Dimensions.pdynum
                                        GoTo 351
                                    End If
                                Next i
                                Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in pdy data file (" & Dimensions.pdyID(Dimensions.pdynum) & ") that is not in the CLI file."
                                Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                Dimensions.MyMsgBoxTitle = "Check PDY File"
                                Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            End If
                        End If
                    End If
                    ' Write to new file
351:
                    PrintLine(13, Left(inputline, 280))
                End If
            End While
        End If
        ' close precipitation file
352:
        FileClose(2)
        ' close fixed struct file
        FileClose(13)

        ' ======================================================================================
        ' open wind-speed file
        ' ======================================================================================

        If Not Dimensions.wndfile = "" Then
            Dimensions.openf = Dimensions.wndfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.wndfile, 2, 1) = ":" Or Mid(Dimensions.wndfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.wndfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.wndfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.wndfile, OpenMode.Input)
                End If
            End If
            ' Wind-speed data goes to "tempwnd", and its IDs fill wndID and idcodewnd as in the
            ' TMX section.
            FileOpen(13, "tempwnd", OpenMode.Output)
            ' read and store in memory monthly wind-speed data

            Dimensions.wndnum = 0
            Dimensions.wndnumt = 0
            wndEndFlg = 0
            intHdrFlag = 0
            intFlagSta = 0

360:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.wndcom = Left(inputline, 40)
                    Dimensions.wndmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.wndyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.wndme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.wndye = CType(Val(Mid(inputline, 22, 4)), Short)
                    ' 3 letter year indicator
                    If Mid(inputline, 33, 3) = "WYR" Then
                        Dimensions.wndwyr = 1
                    Else
                        Dimensions.wndwyr = 0
                    End If

                    ' reset controling record year based upon wnd (wind speed) data year range
                    If Dimensions.wndwyr = 1 Then
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.wndyb + 1, Short)
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.wndye - 1, Short)

                        If Dimensions.wndyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.wndyb + 1, Short)
                        If Dimensions.wndye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.wndye - 1, Short)
                    Else    ' reset controling record year based upon wnd (wind speed) data year range

                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.wndyb
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.wndye

                        If Dimensions.wndyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.wndyb
                        If Dimensions.wndye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.wndye
                    End If
                    intHdrFlag = 1
                Else
                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        intFlagSta = 1
                    End If

                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then

                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        kp = CType(Val(Mid(inputline, 5, 4)), Short)   ' year
                    Else
                        intFlagSta = 2
                    End If

                    Dimensions.wndnumt = Dimensions.wndnumt + 1
                    If Dimensions.wndnum = 0 And wndEndFlg = 0 Then
                        Dimensions.wndnum = 1
                        Dimensions.wndID(Dimensions.wndnum) = Mid(inputline, 10, 12)
                        For i = 1 To Dimensions.NumSta
                            If Dimensions.wndID(Dimensions.wndnum) = Dimensions.StaID(i) Then
                                Dimensions.idcodewnd(i) = Dimensions.wndnum
                                GoTo 361
                            End If
                        Next i
                        Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in wnd data file (" & Dimensions.wndID(Dimensions.wndnum) & ") that is not in the CLI file."
                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                        Dimensions.MyMsgBoxTitle = "Check WND File"
                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                    Else
                        If wndEndFlg = 0 Then
                            If Mid(inputline, 10, 12) = Dimensions.wndID(1) Then
                                wndEndFlg = 1
                            Else
                                Dimensions.wndnum = Dimensions.wndnum + 1
                                Dimensions.wndID(Dimensions.wndnum) = Mid(inputline, 10, 12)
                                For i = 1 To Dimensions.NumSta
                                    If Dimensions.wndID(Dimensions.wndnum) = Dimensions.StaID(i) Then
                                        Dimensions.idcodewnd(i) = Dimensions.wndnum
                                        GoTo 361
                                    End If
                                Next i
                                Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in wnd data file (" & Dimensions.wndID(Dimensions.wndnum) & ") that is not in the CLI file."
                                Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                Dimensions.MyMsgBoxTitle = "Check WND File"
                                Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            End If
                        End If
                    End If
361:
                    PrintLine(13, Left(inputline, 280))
                End If
            End While

        End If
        ' close wind-speed file
362:
        FileClose(2)
        ' close fixed struct file
        FileClose(13)

        ' ======================================================================================
        ' open solar radiation file
        ' ======================================================================================

        If Not Dimensions.solfile = "" Then
            Dimensions.openf = Dimensions.solfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.solfile, 2, 1) = ":" Or Mid(Dimensions.solfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.solfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.solfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.solfile, OpenMode.Input)
                End If
            End If
            ' Solar-radiation data goes to "tempsol", with solID and idcodesol filled by the same
            ' first-block rule.
            FileOpen(13, "tempsol", OpenMode.Output)
            ' read and store in memory monthly solar radiation data

            Dimensions.solnum = 0
            Dimensions.solnumt = 0
            solEndFlg = 0
            intHdrFlag = 0
            intFlagSta = 0

370:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.solcom = Left(inputline, 40)
                    Dimensions.solmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.solyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.solme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.solye = CType(Val(Mid(inputline, 22, 4)), Short)
                    ' 3 letter year indicator
                    If Mid(inputline, 33, 3) = "WYR" Then
                        Dimensions.solwyr = 1
                    Else
                        Dimensions.solwyr = 0
                    End If

                    ' reset controling record year based upon sol (solar) data year range
                    If Dimensions.solwyr = 1 Then
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.solyb + 1, Short)
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.solye - 1, Short)

                        If Dimensions.solyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.solyb + 1, Short)
                        If Dimensions.solye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.solye - 1, Short)
                    Else      ' reset controling record year based upon sol (solar) data year range

                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.solyb
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.solye


                        If Dimensions.solyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.solyb
                        If Dimensions.solye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.solye
                    End If


                    intHdrFlag = 1
                Else
                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        intFlagSta = 1
                    End If

                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then

                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        kp = CType(Val(Mid(inputline, 5, 4)), Short)   ' year
                    Else
                        intFlagSta = 2
                    End If

                    Dimensions.solnumt = Dimensions.solnumt + 1
                    If Dimensions.solnum = 0 And solEndFlg = 0 Then
                        Dimensions.solnum = 1
                        Dimensions.solID(Dimensions.solnum) = Mid(inputline, 10, 12)
                        For i = 1 To Dimensions.NumSta
                            If Dimensions.solID(Dimensions.solnum) = Dimensions.StaID(i) Then
                                Dimensions.idcodesol(i) = Dimensions.solnum
                                GoTo 371
                            End If
                        Next i
                        Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in sol data file (" & Dimensions.solID(Dimensions.solnum) & ") that is not in the CLI file."
                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                        Dimensions.MyMsgBoxTitle = "Check SOL File"
                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                    Else
                        If solEndFlg = 0 Then
                            If Mid(inputline, 10, 12) = Dimensions.solID(1) Then
                                solEndFlg = 1
                            Else
                                Dimensions.solnum = Dimensions.solnum + 1
                                Dimensions.solID(Dimensions.solnum) = Mid(inputline, 10, 12)
                                For i = 1 To Dimensions.NumSta
                                    If Dimensions.solID(Dimensions.solnum) = Dimensions.StaID(i) Then
                                        Dimensions.idcodesol(i) = Dimensions.solnum
                                        GoTo 371
                                    End If
                                Next i
                                Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in sol data file (" & Dimensions.solID(Dimensions.solnum) & ") that is not in the CLI file."
                                Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                Dimensions.MyMsgBoxTitle = "Check SOL File"
                                Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            End If
                        End If
                    End If
371:
                    PrintLine(13, Left(inputline, 280))
                End If
            End While

        End If
        ' close solar radiation file
372:
        FileClose(2)
        ' close fixed struct file
        FileClose(13)

        ' ======================================================================================
        ' open vapor pressure field
        ' ======================================================================================

        If Not Dimensions.vapfile = "" Then
            Dimensions.openf = Dimensions.vapfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.vapfile, 2, 1) = ":" Or Mid(Dimensions.vapfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.vapfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.vapfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.vapfile, OpenMode.Input)
                End If
            End If
            ' Vapour-pressure data goes to "tempvap". This is the last section read when iclim is
            ' 0, because that value jumps straight to the end after it.
            FileOpen(13, "tempvap", OpenMode.Output)
            ' read and store in memory monthly actual vapor pressure data

            Dimensions.vapnum = 0
            Dimensions.vapnumt = 0
            vapEndFlg = 0
            intHdrFlag = 0
            intFlagSta = 0

380:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.vapcom = Left(inputline, 40)
                    Dimensions.vapmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.vapyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.vapme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.vapye = CType(Val(Mid(inputline, 22, 4)), Short)
                    ' 3 letter year indicator
                    If Mid(inputline, 33, 3) = "WYR" Then
                        Dimensions.vapwyr = 1
                    Else
                        Dimensions.vapwyr = 0
                    End If

                    ' reset controling record year based upon vap (vap) data year range
                    If Dimensions.vapwyr = 1 Then
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.vapyb + 1, Short)
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.vapye - 1, Short)

                        If Dimensions.vapyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.vapyb + 1, Short)
                        If Dimensions.vapye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.vapye - 1, Short)
                    Else    ' reset controling record year based upon vap (vap) data year range

                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.vapyb
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.vapye

                        If Dimensions.vapyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.vapyb
                        If Dimensions.vapye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.vapye
                    End If
                    intHdrFlag = 1
                Else
                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        intFlagSta = 1
                    End If

                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then

                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        kp = CType(Val(Mid(inputline, 5, 4)), Short)   ' year
                    Else
                        intFlagSta = 2
                    End If

                    Dimensions.vapnumt = Dimensions.vapnumt + 1
                    If Dimensions.vapnum = 0 And vapEndFlg = 0 Then
                        Dimensions.vapnum = 1
                        Dimensions.vapID(Dimensions.vapnum) = Mid(inputline, 10, 12)
                        For i = 1 To Dimensions.NumSta
                            If Dimensions.vapID(Dimensions.vapnum) = Dimensions.StaID(i) Then
                                Dimensions.idcodevap(i) = Dimensions.vapnum
                                GoTo 381
                            End If
                        Next i
                        Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in vap data file (" & Dimensions.vapID(Dimensions.vapnum) & ") that is not in the CLI file."
                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                        Dimensions.MyMsgBoxTitle = "Check VAP File"
                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                    Else
                        If vapEndFlg = 0 Then
                            If Mid(inputline, 10, 12) = Dimensions.vapID(1) Then
                                vapEndFlg = 1
                            Else
                                Dimensions.vapnum = Dimensions.vapnum + 1
                                Dimensions.vapID(Dimensions.vapnum) = Mid(inputline, 10, 12)
                                For i = 1 To Dimensions.NumSta
                                    If Dimensions.vapID(Dimensions.vapnum) = Dimensions.StaID(i) Then
                                        Dimensions.idcodevap(i) = Dimensions.vapnum
                                        GoTo 381
                                    End If
                                Next i
                                Dimensions.MyMsgBoxPrompt = "Error:  Found climate station ID in vap data file (" & Dimensions.vapID(Dimensions.vapnum) & ") that is not in the CLI file."
                                Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                                Dimensions.MyMsgBoxTitle = "Check VAP File"
                                Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                            End If
                        End If
                    End If
381:
                    PrintLine(13, Left(inputline, 280))
                End If
            End While

        End If
        ' close vapor pressure file
382:
        FileClose(2)
        ' close fixed struct file
        FileClose(13)

        ' ======================================================================================
        ' open potential evapotranspiration file
        ' ======================================================================================

        If Dimensions.iclim = 0 Then GoTo 500

        'when water supply = 0 no PVH and YPF is read
        If Dimensions.iwatsup > 0 Then

            ' pvhsw is set to 1 only when a PVH name is present. A blank name jumps to the IPY
            ' section.
            If Not Dimensions.pvhfile = "" Then
                Dimensions.pvhsw = 1
            Else
                GoTo 210
            End If
            Dimensions.openf = Dimensions.pvhfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.pvhfile, 2, 1) = ":" Or Mid(Dimensions.pvhfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.pvhfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.pvhfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.pvhfile, OpenMode.Input)
                End If
            End If
            ' PVH data lines go to "temppvh" on channel 14, which stays open until the IPY section
            ' closes it.
            FileOpen(14, "temppvh", OpenMode.Output)
            ' read and store in memory monthly actual evapotranspiration data

            Dimensions.pvhnum = 0
            Dimensions.pvhnumt = 0
            intHdrFlag = 0
            intFlagSta = 0

200:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.pvhcom = Left(inputline, 40)
                    Dimensions.pvhmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.pvhyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.pvhme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.pvhye = CType(Val(Mid(inputline, 22, 4)), Short)

                    ' This header accepts CYR, WYR and IYR like the TMP file, with the one-year
                    ' narrowing for the last two.
                    If (Mid(inputline, 33, 3) = "CYR") Then
                        Dimensions.pvhYrFlg = 0
                    ElseIf Mid(inputline, 33, 3) = "WYR" Then
                        Dimensions.pvhYrFlg = 1
                    ElseIf Mid(inputline, 33, 3) = "IYR" Then
                        Dimensions.pvhYrFlg = 2
                    End If

                    ' reset controling record year based upon pfv (apv) data year range
                    If Dimensions.pvhYrFlg = 1 Or Dimensions.pvhYrFlg = 2 Then
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.pvhyb + 1, Short)
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.pvhye - 1, Short)

                        If Dimensions.pvhyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.pvhyb + 1, Short)
                        If Dimensions.pvhye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.pvhye - 1, Short)
                    Else      ' reset controling record year based upon pfv (apv) data year range

                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.pvhyb
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.pvhye

                        If Dimensions.pvhyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.pvhyb
                        If Dimensions.pvhye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.pvhye
                    End If
                    intHdrFlag = 1
                Else
                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        intFlagSta = 1
                    End If

                    ' pvhnum counts the lines of the first block sharing a leading value and stops
                    ' once intFlagSta is 2. pvhnumt counts all data lines.
                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then
                        Dimensions.pvhnum = Dimensions.pvhnum + 1
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                    Else
                        intFlagSta = 2
                    End If

                    Dimensions.pvhnumt = Dimensions.pvhnumt + 1

                    'this if statement is to make the file computer readable
                    '(this will be a non-issue when the PVH file has all 12 months for all stations)
                    If Len(inputline) < 123 Then
                        ' Lines shorter than 123 characters are padded with spaces, so every
                        ' copied line is exactly 123 wide; longer lines are cut. Example: a
                        ' 100-character line gains 23 spaces.
                        inputline = inputline & Space(123 - Len(inputline))
                    End If

                    PrintLine(14, Left(inputline, 123))

                End If
            End While

            ' close evapotranspiration file
202:
            FileClose(2)

        End If

        ' ======================================================================================
        ' open Yes/No Precipitation File
        ' ======================================================================================

        ' read and store in memory monthly precipitation data

210:
        ' Runs whenever iwatsup is above 0, even when the PVH name was blank and that section was
        ' skipped.
        If Dimensions.iwatsup > 0 Then
            Dimensions.openf = Dimensions.ipyfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.ipyfile, 2, 1) = ":" Or Mid(Dimensions.ipyfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.ipyfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.ipyfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.ipyfile, OpenMode.Input)
                End If
            End If
            ' IPY data lines go to "tempipy" on channel 15, padded or cut to exactly 90
            ' characters.
            FileOpen(15, "tempipy", OpenMode.Output)
            ' Read and store in memory monthly precipitation data

            Dimensions.ipynum = 0
            Dimensions.ipynumt = 0
            intHdrFlag = 0
            intFlagSta = 0

212:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.ipycom = Left(inputline, 40)
                    Dimensions.ipymb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.ipyyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.ipyme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.ipyye = CType(Val(Mid(inputline, 22, 4)), Short)

                    ' The IPY years are merged without any shift, whatever year type the header
                    ' gives.
                    If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.ipyyb

                    If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.ipyye

                    If Dimensions.ipyyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.ipyyb
                    If Dimensions.ipyye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.ipyye

                    intHdrFlag = 1
                Else
                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)
                        intFlagSta = 1
                    End If

                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then
                        Dimensions.ipynum = Dimensions.ipynum + 1
                        ItemSta = CType(Val(Left(inputline, 4)), Short)
                    Else
                        intFlagSta = 2
                    End If

                    Dimensions.ipynumt = Dimensions.ipynumt + 1

                    'this if statement is to make the file computer readable
                    '(this will be a non-issue when the IPY file has all 12 months for all stations)
                    If Len(inputline) < 90 Then
                        inputline = inputline & Space(90 - Len(inputline))
                    End If

                    PrintLine(15, Left(inputline, 90))

                End If

            End While

            ' close precipitation file
214:
            FileClose(2)
            ' Channel 14 is the PVH copy opened above. Closing it here, with channel 15, finishes
            ' both temp files.
            FileClose(14)
            FileClose(15)
        End If

        ' ======================================================================================
        ' new format for the diversion historic file (DDH)
        ' ======================================================================================

        If Dimensions.iwatsup > 0 Then

            Dimensions.openf = Dimensions.ddhfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.ddhfile, 2, 1) = ":" Or Mid(Dimensions.ddhfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.ddhfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.ddhfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.ddhfile, OpenMode.Input)
                End If
            End If

            ' DDHFileData is rebuilt on every load: Year and Structure come first, then twelve
            ' month columns in the order the header's year type gives, then Tot.
            Dimensions.DDHFileData = New DataTable()
            Dim ddhRow As DataRow
            Dim icmt As Integer

            With Dimensions.DDHFileData
                .Columns.Add("Year", GetType(System.Int16))
                .Columns.Add("Structure", GetType(System.String))
            End With

            'This loop reads the *.ddh file and stores the data in memory
            'NOTE: If the program needs to be reworked to quality check the *.ddh then this code could
            'be adapted to use the listview (part of the reason this code change was made.)

            FileOpen(13, "tempddh", OpenMode.Output)
            Dimensions.tddhpath = Dimensions.datapath
            Dimensions.ddhnum = 0
            Dimensions.ddhnumt = 0
            intHdrFlag = 0
            intFlagSta = 0
            icmt = 0
220:
            Do Until EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    ' Comment lines are kept rather than dropped: each goes into
                    ' DDHFileCommentRecords, which grows by one from index 0.
                    ReDim Preserve Dimensions.DDHFileCommentRecords(icmt)
                    Dimensions.DDHFileCommentRecords(icmt) = inputline
                    icmt = icmt + 1

                Else

                    ' input header information
                    If intHdrFlag = 0 Then
                        ' Only the first 40 characters of the header are kept, both as histcom and
                        ' as DDHFileHeaderRecord.
                        Dimensions.histcom = Left(inputline, 40)
                        Dimensions.ddhmb = CType(Val(Mid(inputline, 1, 5)), Short)
                        Dimensions.ddhyb = CType(Val(Mid(inputline, 7, 4)), Short)
                        Dimensions.ddhme = CType(Val(Mid(inputline, 19, 2)), Short)
                        Dimensions.ddhye = CType(Val(Mid(inputline, 22, 4)), Short)

                        Dimensions.DDHFileHeaderRecord = Dimensions.histcom

                        ' Month columns are added in file order: CYR starts with Jan, WYR with Oct
                        ' and IYR with Nov. Rows are filled by column name, so in each of the
                        ' three layouts a value lands under its own month.
                        If Mid(inputline, 33, 3) = "CYR" Then
                            ' add columns for data
                            Dimensions.ddhYrFlg = 0
                            With Dimensions.DDHFileData
                                .Columns.Add("Jan", GetType(System.Single))
                                .Columns.Add("Feb", GetType(System.Single))
                                .Columns.Add("Mar", GetType(System.Single))
                                .Columns.Add("Apr", GetType(System.Single))
                                .Columns.Add("May", GetType(System.Single))
                                .Columns.Add("Jun", GetType(System.Single))
                                .Columns.Add("Jul", GetType(System.Single))
                                .Columns.Add("Aug", GetType(System.Single))
                                .Columns.Add("Sep", GetType(System.Single))
                                .Columns.Add("Oct", GetType(System.Single))
                                .Columns.Add("Nov", GetType(System.Single))
                                .Columns.Add("Dec", GetType(System.Single))
                                .Columns.Add("Tot", GetType(System.Single))
                            End With
                        ElseIf Mid(inputline, 33, 3) = "WYR" Then
                            Dimensions.ddhYrFlg = 1
                            ' add columns for data
                            With Dimensions.DDHFileData
                                .Columns.Add("Oct", GetType(System.Single))
                                .Columns.Add("Nov", GetType(System.Single))
                                .Columns.Add("Dec", GetType(System.Single))
                                .Columns.Add("Jan", GetType(System.Single))
                                .Columns.Add("Feb", GetType(System.Single))
                                .Columns.Add("Mar", GetType(System.Single))
                                .Columns.Add("Apr", GetType(System.Single))
                                .Columns.Add("May", GetType(System.Single))
                                .Columns.Add("Jun", GetType(System.Single))
                                .Columns.Add("Jul", GetType(System.Single))
                                .Columns.Add("Aug", GetType(System.Single))
                                .Columns.Add("Sep", GetType(System.Single))
                                .Columns.Add("Tot", GetType(System.Single))
                            End With
                        ElseIf Mid(inputline, 33, 3) = "IYR" Then
                            Dimensions.ddhYrFlg = 2
                            ' add columns for data
                            With Dimensions.DDHFileData
                                .Columns.Add("Nov", GetType(System.Single))
                                .Columns.Add("Dec", GetType(System.Single))
                                .Columns.Add("Jan", GetType(System.Single))
                                .Columns.Add("Feb", GetType(System.Single))
                                .Columns.Add("Mar", GetType(System.Single))
                                .Columns.Add("Apr", GetType(System.Single))
                                .Columns.Add("May", GetType(System.Single))
                                .Columns.Add("Jun", GetType(System.Single))
                                .Columns.Add("Jul", GetType(System.Single))
                                .Columns.Add("Aug", GetType(System.Single))
                                .Columns.Add("Sep", GetType(System.Single))
                                .Columns.Add("Oct", GetType(System.Single))
                                .Columns.Add("Tot", GetType(System.Single))
                            End With
                        End If

                        ' reset controling record year based upon ddh data year range
                        ' 106 = WYR
                        ' 107 = IYR
                        If Dimensions.ddhYrFlg = 1 Or Dimensions.ddhYrFlg = 2 Then
                            If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.ddhyb + 1, Short)
                            If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.ddhye - 1, Short)

                            If Dimensions.ddhyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.ddhyb + 1, Short)
                            If Dimensions.ddhye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.ddhye - 1, Short)
                        Else
                            If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.ddhyb
                            If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.ddhye

                            If Dimensions.ddhyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.ddhyb
                            If Dimensions.ddhye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.ddhye
                        End If

                        intHdrFlag = 1
                    Else
                        If intFlagSta = 0 Then
                            ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                            intFlagSta = 1
                        End If

                        ' ddhnum counts the lines of the first block sharing a leading value, and
                        ' ddhnumt counts all data lines.
                        If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then
                            Dimensions.ddhnum = Dimensions.ddhnum + 1
                            ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        Else
                            intFlagSta = 2
                        End If

                        Dimensions.ddhnumt = Dimensions.ddhnumt + 1

                        ' The raw line, cut to 123 characters but not padded, is also copied to
                        ' "tempddh".
                        PrintLine(13, Left(inputline, 123))

                        ' Fixed layout: year in 1-4, structure ID in 6-17 (trimmed), twelve
                        ' 8-column monthly values from column 18 in file order, and a 10-column
                        ' total at 114-123. Month m of the file starts at 18 + 8 x (m - 1), e.g.
                        ' the 5th month at column 50.
                        ddhRow = Dimensions.DDHFileData.NewRow
                        Select Case Dimensions.ddhYrFlg
                            Case 0
                                ddhRow("Year") = Val(Mid(inputline, 1, 4))
                                ddhRow("Structure") = Trim(Mid(inputline, 6, 12))
                                ddhRow("Jan") = Val(Mid(inputline, 18, 8))
                                ddhRow("Feb") = Val(Mid(inputline, 26, 8))
                                ddhRow("Mar") = Val(Mid(inputline, 34, 8))
                                ddhRow("Apr") = Val(Mid(inputline, 42, 8))
                                ddhRow("May") = Val(Mid(inputline, 50, 8))
                                ddhRow("Jun") = Val(Mid(inputline, 58, 8))
                                ddhRow("Jul") = Val(Mid(inputline, 66, 8))
                                ddhRow("Aug") = Val(Mid(inputline, 74, 8))
                                ddhRow("Sep") = Val(Mid(inputline, 82, 8))
                                ddhRow("Oct") = Val(Mid(inputline, 90, 8))
                                ddhRow("Nov") = Val(Mid(inputline, 98, 8))
                                ddhRow("Dec") = Val(Mid(inputline, 106, 8))
                                ddhRow("Tot") = Val(Mid(inputline, 114, 10))
                                Dimensions.DDHFileData.Rows.Add(ddhRow)
                            Case 1
                                ddhRow("Year") = Val(Mid(inputline, 1, 4))
                                ddhRow("Structure") = Trim(Mid(inputline, 6, 12))
                                ' For WYR the first field is October: columns 18-25 go to "Oct"
                                ' and columns 42-49 to "Jan".
                                ddhRow("Oct") = Val(Mid(inputline, 18, 8))
                                ddhRow("Nov") = Val(Mid(inputline, 26, 8))
                                ddhRow("Dec") = Val(Mid(inputline, 34, 8))
                                ddhRow("Jan") = Val(Mid(inputline, 42, 8))
                                ddhRow("Feb") = Val(Mid(inputline, 50, 8))
                                ddhRow("Mar") = Val(Mid(inputline, 58, 8))
                                ddhRow("Apr") = Val(Mid(inputline, 66, 8))
                                ddhRow("May") = Val(Mid(inputline, 74, 8))
                                ddhRow("Jun") = Val(Mid(inputline, 82, 8))
                                ddhRow("Jul") = Val(Mid(inputline, 90, 8))
                                ddhRow("Aug") = Val(Mid(inputline, 98, 8))
                                ddhRow("Sep") = Val(Mid(inputline, 106, 8))
                                ddhRow("Tot") = Val(Mid(inputline, 114, 10))
                                Dimensions.DDHFileData.Rows.Add(ddhRow)
                            Case 2
                                ddhRow("Year") = Val(Mid(inputline, 1, 4))
                                ddhRow("Structure") = Trim(Mid(inputline, 6, 12))
                                ' For IYR the first field is November, and the last field, columns
                                ' 106-113, is October.
                                ddhRow("Nov") = Val(Mid(inputline, 18, 8))
                                ddhRow("Dec") = Val(Mid(inputline, 26, 8))
                                ddhRow("Jan") = Val(Mid(inputline, 34, 8))
                                ddhRow("Feb") = Val(Mid(inputline, 42, 8))
                                ddhRow("Mar") = Val(Mid(inputline, 50, 8))
                                ddhRow("Apr") = Val(Mid(inputline, 58, 8))
                                ddhRow("May") = Val(Mid(inputline, 66, 8))
                                ddhRow("Jun") = Val(Mid(inputline, 74, 8))
                                ddhRow("Jul") = Val(Mid(inputline, 82, 8))
                                ddhRow("Aug") = Val(Mid(inputline, 90, 8))
                                ddhRow("Sep") = Val(Mid(inputline, 98, 8))
                                ddhRow("Oct") = Val(Mid(inputline, 106, 8))
                                ddhRow("Tot") = Val(Mid(inputline, 114, 10))
                                Dimensions.DDHFileData.Rows.Add(ddhRow)
                        End Select

                    End If
                End If
            Loop

        End If

        ' close diversion historic file
222:
        FileClose(2)
        FileClose(13)

        initfm.ProgressBar1.Value = 850

        ' ======================================================================================
        ' open irrigation distribution file
        ' ======================================================================================
        If Dimensions.iclim = 0 Or Dimensions.iwatsup = 0 Then GoTo 312

        ' When iclim or iwatsup is 0, the jump before this line skips the DDD and DDR readers. It
        ' lands where channel 1 is closed and totwr is set from j.
        j = 0
        If Not Dimensions.dddfile = "" Then
            Dimensions.openf = Dimensions.dddfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.dddfile, 2, 1) = ":" Or Mid(Dimensions.dddfile, 1, 1) = "/" Then
                FileOpen(2, Dimensions.dddfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(2, Dimensions.datapath & Dimensions.dddfile, OpenMode.Input)
                Else
                    FileOpen(2, Dimensions.datapath & "\" & Dimensions.dddfile, OpenMode.Input)
                End If
            End If
            ' DDD data lines go to "tempddd". Station IDs are collected from the first block into
            ' dddID as in the climate sections, but they are not checked against the CLI file.
            FileOpen(13, "tempddd", OpenMode.Output)
            ' read and store in memory monthly precipitation data

            Dimensions.dddnum = 0
            Dimensions.dddnumt = 0
            dddEndFlg = 0
            intHdrFlag = 0
            intFlagSta = 0

300:
            While Not EOF(2)
                inputline = LineInput(2)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.dddcom = Left(inputline, 40)
                    Dimensions.dddmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.dddyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.dddme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.dddye = CType(Val(Mid(inputline, 22, 4)), Short)
                    ' 3 letter year indicator
                    If Mid(inputline, 33, 3) = "WYR" Then
                        Dimensions.dddwyr = 1
                    Else
                        Dimensions.dddwyr = 0
                    End If

                    ' reset controling record year based upon ddd data year range
                    If Dimensions.dddwyr = 1 Then
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = CType(Dimensions.dddyb + 1, Short)
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = CType(Dimensions.dddye - 1, Short)

                        If Dimensions.dddyb + 1 > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = CType(Dimensions.dddyb + 1, Short)
                        If Dimensions.dddye - 1 < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = CType(Dimensions.dddye - 1, Short)
                    Else    ' reset controling record year based upon ddd data year range
                        If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.dddyb
                        If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.dddye


                        If Dimensions.dddyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.dddyb
                        If Dimensions.dddye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.dddye
                    End If
                    intHdrFlag = 1
                Else
                    If intFlagSta = 0 Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        intFlagSta = 1
                    End If

                    If intFlagSta = 1 And ItemSta = Val(Left(inputline, 4)) Then
                        ItemSta = CType(Val(Left(inputline, 4)), Short)    ' station i.d. number
                        kp = CType(Val(Mid(inputline, 5, 4)), Short)   ' year
                    Else
                        intFlagSta = 2
                    End If
                    Dimensions.dddnumt = Dimensions.dddnumt + 1
                    If Dimensions.dddnum = 0 And dddEndFlg = 0 Then
                        Dimensions.dddnum = 1
                        Dimensions.dddID(Dimensions.dddnum) = Mid(inputline, 10, 12)
                    Else

                        If dddEndFlg = 0 Then
                            If Mid(inputline, 10, 12) = Dimensions.dddID(1) Then
                                dddEndFlg = 1
                            Else
                                Dimensions.dddnum = Dimensions.dddnum + 1
                                Dimensions.dddID(Dimensions.dddnum) = Mid(inputline, 10, 12)
                            End If
                        End If
                    End If

                    ' Write to new file
301:
                    PrintLine(13, Left(inputline, 280))
                End If
            End While

        End If

        ' close irrigation distribution file
302:
        FileClose(2)
        FileClose(13)

        ' A blank DDR name skips straight to SkipDDR, leaving totwr as it was.
        If Dimensions.ddrfile = "" Then GoTo SkipDDR

        Dimensions.openf = Dimensions.ddrfile
        scenfull = scenfull + "|" + Dimensions.openf
        If Mid(Dimensions.ddrfile, 2, 1) = ":" Or Mid(Dimensions.ddrfile, 1, 1) = "/" Then
            FileOpen(1, Dimensions.ddrfile, OpenMode.Input)
        Else
            If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                FileOpen(1, Dimensions.datapath & Dimensions.ddrfile, OpenMode.Input)
            Else
                FileOpen(1, Dimensions.datapath & "\" & Dimensions.ddrfile, OpenMode.Input)
            End If
        End If

        j = 0
310:
        While Not EOF(1)
            inputline = LineInput(1)

            ' skip comment lines
            If Mid(inputline, 1, 1) = "#" Then
                Continue While
            End If

            ' skip blank lines
            If Mid(inputline, 1, 1) = "" Then
                Continue While
            End If

            ' find number of characters in structure name
            DelPos = InStr(1, Mid(inputline, 1, 12), ".", CompareMethod.Binary) - 1
            If DelPos = -1 Then
                DelPos = 12 'no delimiter is found, use full string (Bear Gulch)
            End If

            ' store line contains week information (total number of lines equal to # of input structures
            For i = 1 To Dimensions.NumStr
                ' The ID is compared, trimmed, with the first 12 characters of Str_IDName, which
                ' are the STR ID columns. Lines whose ID matches no structure are dropped.
                If Trim(Mid(inputline, 1, DelPos)) = Trim(Mid(Dimensions.Str_IDName(i), 1, 12)) Then
                    j = j + 1
                    ' For a match, strwr1 stores the structure's STR index as text, strwr2 the
                    ' trimmed columns 65-72 and strwr3 the trimmed columns 49-64. j numbers the
                    ' stored lines from 1.
                    Dimensions.strwr1(j) = CStr(i)
                    Dimensions.strwr2(j) = Trim(Mid(inputline, 65, 8))
                    Dimensions.strwr3(j) = Trim(Mid(inputline, 49, 16))
                    ' Continue While stops the structure scan after the first match, so each DDR
                    ' line is stored at most once.
                    Continue While 'modified to work with the Fortran Executable
                End If
            Next
        End While

        ' close counter irrigation distribution file
312:
        FileClose(1)
        ' totwr is the number of DDR lines stored.
        Dimensions.totwr = j

SkipDDR:
        initfm.ProgressBar1.Value = 875

        ' ======================================================================================
        ' open administration file
        ' ======================================================================================

        If Not Dimensions.admfile = "" Then
            Dimensions.openf = Dimensions.admfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.admfile, 2, 1) = ":" Or Mid(Dimensions.admfile, 1, 1) = "/" Then
                FileOpen(1, Dimensions.admfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(1, Dimensions.datapath & Dimensions.admfile, OpenMode.Input)
                Else
                    FileOpen(1, Dimensions.datapath & "\" & Dimensions.admfile, OpenMode.Input)
                End If
            End If
            ' store monthly ascii data in temporary storage

            intTotAnalysisYrs = CType(Dimensions.intInpEndYr - Dimensions.intInpBegYr + 1, Short)

            ' i is the 1-based data-line number; each ADM data line becomes one row of
            ' MonthlyData.
            intHdrFlag = 0
            i = 1
            j = 0

320:
            While Not EOF(1)
                inputline = LineInput(1)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    Dimensions.admcom = Left(inputline, 40)
                    Dimensions.admmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.admyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.admme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.admye = CType(Val(Mid(inputline, 22, 4)), Short)
                    ' 3 letter year indicator
                    Dimensions.admYrFlg = 0
                    ' Administration data must be on a calendar-year basis: a WYR or IYR header
                    ' stops loading, and the years are merged without any shift.
                    If Mid(inputline, 33, 3) = "WYR" Or Mid(inputline, 33, 3) = "IYR" Then
                        Dimensions.MyMsgBoxPrompt = "Error:  Administration data should be in calendar year basis"
                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                        Dimensions.MyMsgBoxTitle = "Check ADM File"
                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        initfm_scenario_close()
                        Return False
                    End If


                    If Dimensions.intRecBegYr = 0 Then Dimensions.intRecBegYr = Dimensions.admyb

                    If Dimensions.intRecEndYr = 0 Then Dimensions.intRecEndYr = Dimensions.admye

                    If Dimensions.admyb > Dimensions.intRecBegYr Then Dimensions.intRecBegYr = Dimensions.admyb
                    If Dimensions.admye < Dimensions.intRecEndYr Then Dimensions.intRecEndYr = Dimensions.admye

                    intHdrFlag = 1
                Else

                    ' Twelve 14-character fields start at column 11. Month j begins at 11 + 14 x
                    ' (j - 1), e.g. March at 39-52, and the values are kept as text.
                    For j = 1 To 12
                        Dimensions.MonthlyData(i, j) = Mid(inputline, 11 + (j - 1) * 14, 14)
                    Next j

                    i = i + 1
                End If

            End While

        End If
        ' close administration file
322:
        FileClose(1)

        ' open adm delivery file
        If Not Dimensions.addfile = "" Then
            Dimensions.openf = Dimensions.addfile
            scenfull = scenfull + "|" + Dimensions.openf
            If Mid(Dimensions.addfile, 2, 1) = ":" Or Mid(Dimensions.addfile, 1, 1) = "/" Then
                FileOpen(1, Dimensions.addfile, OpenMode.Input)
            Else
                If Mid(Dimensions.datapath, Len(Dimensions.datapath), 1) = "\" Then
                    FileOpen(1, Dimensions.datapath & Dimensions.addfile, OpenMode.Input)
                Else
                    FileOpen(1, Dimensions.datapath & "\" & Dimensions.addfile, OpenMode.Input)
                End If
            End If
            ' store daily ascii data in temporary storage

            intTotAnalysisYrs = CType(Dimensions.intInpEndYr - Dimensions.intInpBegYr + 1, Short)

            intHdrFlag = 0
            i = 1
            j = 0

324:
            While Not EOF(1)
                inputline = LineInput(1)

                ' skip comment lines
                If Mid(inputline, 1, 1) = "#" Then
                    Continue While
                End If

                ' input header information
                If intHdrFlag = 0 Then
                    ' The ADD header goes to the local coma. Its years are stored, but unlike the
                    ' ADM header they do not narrow intRecBegYr or intRecEndYr.
                    coma = Left(inputline, 40)
                    Dimensions.addmb = CType(Val(Mid(inputline, 1, 5)), Short)
                    Dimensions.addyb = CType(Val(Mid(inputline, 7, 4)), Short)
                    Dimensions.addme = CType(Val(Mid(inputline, 19, 2)), Short)
                    Dimensions.addye = CType(Val(Mid(inputline, 22, 4)), Short)

                    ' 3 letter year indicator
                    Dimensions.addYrFlg = 0
                    If Mid(inputline, 33, 3) = "WYR" Or Mid(inputline, 33, 3) = "IYR" Then
                        Dimensions.MyMsgBoxPrompt = "Error:  Administration data should be in calendar year basis"
                        Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
                        Dimensions.MyMsgBoxTitle = "Check ADD File"
                        Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        initfm_scenario_close()
                        Return False
                    End If

                    intHdrFlag = 1
                Else
                    ' Each data line holds one month of daily values: j counts 1 to 12 and wraps
                    ' to 1 as i advances. Example: the 13th data line gives i = 2, j = 1.
                    j = j + 1
                    If j = 13 Then
                        j = 1
                        i = i + 1
                    End If

                    ' Thirty-one 14-character day fields start at column 9, and day d begins at 9
                    ' + 14 x (d - 1), e.g. day 2 at 23-36. Fields past the end of the line come
                    ' back as "".
                    For iday = 1 To 31
                        Dimensions.dailydata(i, j, iday) = Mid(inputline, 9 + (iday - 1) * 14, 14)
                    Next iday
                End If

            End While

        End If
        ' close administration delivery file
326:
        FileClose(1)

500:
        ' Reached both at the end of the normal sequence and directly when iclim is 0. inp1 is
        ' enabled for every CU method other than 2.
        If Not Dimensions.ioption = 2 Then
            initfm.inp1.Enabled = True
        Else
            initfm.inp1.Enabled = False
        End If

        initfm.Label6.Text = "Input Loaded - Choose options from menu bar"

        ' Enable mnuToolsLog now that data are ready
        initfm.mnuToolsLog.Enabled = True

        ' turn off progress bar
        initfm.ProgressBar1.Value = 0
        ' Hiding the bar is the last step of a successful load; control then falls into ReadError
        ' with no error set.
        initfm.ProgressBar1.Visible = False

ReadError:
        ' Err.Number is 0 on the success path, so this block runs only after a raised error. The
        ' message names Dimensions.openf, the last file name assigned, which can be an earlier
        ' file when the error came from work done before the next name was set.
        If Err.Number > 0 Then
            Dimensions.MyMsgBoxPrompt = "Error:  Failed to read file: " & Dimensions.openf & "; Exited with error: " & Err.Number & " - " & Err.Description
            Dimensions.MyMsgBoxStyle = CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle)
            Dimensions.MyMsgBoxTitle = "Check Input File"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)

            ' Close forms
            initfm_scenario_close()
            Return False
        End If
    End Function

End Module
