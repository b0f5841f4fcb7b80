' Supports reading and rewriting the model's text data files: zero-padding strings, flagging
' reserved file names, resolving relative names against datapath or gispath, reading and writing
' yearly irrigation parameter records in two fixed-column layouts, writing a control file, and
' loading crop coefficient tables into shared arrays. Rewriting a file depends on file channels 1
' and 2, which several methods share. SaveAs or Save leaves channel 1 open for output with a fresh
' header, and leaves channel 2 open for input on the prior content. SaveRCUfile then reads from 2,
' writes to 1, closes both and deletes the temporary copy. Shared variables such as datapath,
' tfile, temporary_file, isame and the crop arrays carry state between these calls, so the calls
' must run in that order.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Convert
Module Module2

    ''' <summary>
    ''' Returns through pstr1 the trimmed pstr with zeros prepended until it is ilr characters long.
    ''' The loop runs from the trimmed length plus one up to ilr, so a value already ilr or more
    ''' characters long comes back trimmed but is neither padded nor cut.
    ''' </summary>
    Public Sub PADSTR(ByRef pstr As String, ByRef pstr1 As String, ByRef ilr As Short)
        Dim i As Short
        pstr1 = Trim(Mid(pstr, 1, Len(pstr)))
        If Len(pstr1) = ilr Then Exit Sub
        ' For pstr " 42" and ilr 5, the trimmed length is 2, so i runs from 3 to 5 and three zeros
        ' are added, giving "00042".
        For i = Len(Trim(pstr)) + 1 To ilr
            pstr1 = "0" & pstr1
        Next i
    End Sub

    ''' <summary>
    ''' Sets the shared flgFN to 1 when the file name part of CheckFN matches any of the first irf
    ''' entries of reservef. The match ignores case and surrounding spaces; otherwise flgFN is 0.
    ''' </summary>
    Public Sub ReserveCheck(ByRef CheckFN As String)
        Dim i As Short
        Dim intStart As Short
        flgFN = 0
        intStart = 0
        ' Records the position of the last colon, backslash or slash, so the name starts just
        ' after it. For "C:\data\CON" the last separator is at 8 and the compared part starts at
        ' 9, giving "CON". With no separator the whole string is compared.
        For i = 1 To Len(CheckFN)
            If Mid(CheckFN, i, 1) = ":" Or Mid(CheckFN, i, 1) = "\" Or Mid(CheckFN, i, 1) = "/" Then intStart = i
        Next i
        intStart = intStart + 1
        ' The loop does not stop at a match, and at most 70 characters of the name are compared.
        For i = 1 To irf
            If StrComp(Trim(Mid(CheckFN, intStart, 70)), Trim(reservef(i)), CompareMethod.Text) = 0 Then flgFN = 1
        Next i
    End Sub

    ''' <summary>
    ''' Prefixes datapath, adding one "\" if it ends in no separator, unless the name is absolute. The result
    ''' comes back through the argument, and the Boolean result is never set. datapath must not be
    ''' empty, since Mid with a start of 0 raises an error.
    ''' </summary>
    Public Function addpath(ByRef filenam3 As String) As Boolean
        ' A name counts as absolute when its second character is a colon, as with a drive letter,
        ' or when its first character is a slash. A name starting with a backslash is still
        ' prefixed.
        If Mid(filenam3, 2, 1) = ":" Or Mid(filenam3, 1, 1) = "/" Then
            filenam3 = filenam3
        Else
            If Mid(datapath, Len(datapath), 1) = "\" Or Mid(datapath, Len(datapath), 1) = "/" Then
                filenam3 = datapath & filenam3
            Else
                filenam3 = datapath & "\" & filenam3
            End If
        End If
    End Function

    ''' <summary>
    ''' Works like addpath but prefixes gispath, returning the result through filenam3 and leaving
    ''' the Boolean result unset. gispath must not be empty, since Mid with a start of 0 raises an
    ''' error.
    ''' </summary>
    Public Function addgispath(ByRef filenam3 As String) As Boolean
        If Mid(filenam3, 2, 1) = ":" Or Mid(filenam3, 1, 1) = "/" Then
            filenam3 = filenam3
        Else
            If Mid(gispath, Len(gispath), 1) = "\" Or Mid(gispath, Len(gispath), 1) = "/" Then
                filenam3 = gispath & filenam3
            Else
                filenam3 = gispath & "\" & filenam3
            End If
        End If
    End Function

    ''' <summary>
    ''' Prepares the channels for writing NewFileName as a changed copy of ExistingFile. On success,
    ''' channel 1 is open for output holding a two-line header and channel 2 is open for input on
    ''' the old content, ready for a writer such as SaveRCUfile. If NewFileName already exists the
    ''' user is asked first; declining sets flgReplace to "0" and returns without opening anything.
    ''' </summary>
    Public Sub SaveAs(ByRef ExistingFile As String, ByRef NewFileName As String)
        Dim strLine As String
        On Error GoTo ErrorHandler
        ' iover and isame are reset on each call because the branches below read them. isame = 1
        ' means the old content now sits in the temporary file rather than in ExistingFile.
        iover = 0
        isame = 0
        flgReplace = CStr(1)
        If My.Computer.FileSystem.FileExists(NewFileName) Then
            MyMsgBoxPrompt = "The file " & NewFileName & " already exists." & vbCr & "Do you want to replace the existing file?"
            MyMsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2
            MyMsgBoxTitle = "File Already Exists"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            If MyMsgBoxResponse = MsgBoxResult.Yes Then
                iover = 1
                flgReplace = CStr(1)
            Else
                iover = 0
                flgReplace = CStr(0)
            End If
            ' A relative ExistingFile is resolved against datapath here so it can be compared with
            ' NewFileName, which is used exactly as given.
            If iover = 1 Then
                If Mid(ExistingFile, 2, 1) = ":" Or Mid(ExistingFile, 1, 1) = "/" Then
                    tfile = ExistingFile
                Else
                    If Mid(datapath, Len(datapath), 1) = "\" Then
                        tfile = datapath & ExistingFile
                    Else
                        tfile = datapath & "\" & ExistingFile
                    End If
                End If
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    temporary_file = datapath & "temporar"
                Else
                    temporary_file = datapath & "\temporar"
                End If
                ' When the target is the source itself, the source is first copied to "temporar"
                ' in datapath and then deleted, and the copy becomes channel 2. Opening the target
                ' for output first would empty the data before it is read.
                ' The paths stay as given for the file operations; only this comparison ignores case.
                If StrComp(Trim(tfile), Trim(NewFileName), CompareMethod.Text) = 0 Then
                    isame = 1
                    ' Both channels are closed first, since FileOpen fails on a channel number
                    ' that is still open.
                    FileClose(1)
                    FileClose(2)
                    If My.Computer.FileSystem.FileExists(temporary_file) Then
                        My.Computer.FileSystem.DeleteFile(temporary_file)
                    End If
                    FileOpen(2, temporary_file, OpenMode.Output)
                    FileOpen(1, tfile, OpenMode.Input)
101:
                    ' Copies the source line by line into the temporary file until end of file is
                    ' reached.
                    If EOF(1) Then GoTo 201
                    strLine = LineInput(1)
                    PrintLine(2, strLine)
                    GoTo 101
201:
                    FileClose(2)
                    FileClose(1)
                    ' The original is deleted so that opening NewFileName for output below starts
                    ' from an empty file.
                    My.Computer.FileSystem.DeleteFile(tfile)
                Else
                    ' A different existing target is deleted here and then recreated by the output
                    ' open below.
                    My.Computer.FileSystem.DeleteFile(NewFileName)
                End If
            ElseIf iover = 0 Then
                Exit Sub
            End If
        End If
        ' This point is also reached when NewFileName did not exist; in that case no prompt was
        ' shown and isame stays 0.
        FileClose(1)
        FileOpen(1, NewFileName, OpenMode.Output)
        PrintLine(1, "#Modified from " & ExistingFile & " by the StateCU GUI on: " & DateTime.Now & " by user: " & My.User.Name)
        PrintLine(1, "# ----------------------------------------------------------------------")
        ' Channel 2 is reopened for reading. When source and target differ it opens the original
        ' file, resolved as above; when they are the same file it opens the temporary copy.
        FileClose(2)
        If isame = 0 Then
            If Mid(ExistingFile, 2, 1) = ":" Or Mid(ExistingFile, 1, 1) = "/" Then
                FileOpen(2, ExistingFile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(2, datapath & ExistingFile, OpenMode.Input)
                Else
                    FileOpen(2, datapath & "\" & ExistingFile, OpenMode.Input)
                End If
            End If
        ElseIf isame = 1 Then
            FileOpen(2, temporary_file, OpenMode.Input)
        End If
' Execution falls into this label on success too; Err.Number is then 0 and no message appears. An
' error matching cdlCancel exits without a message.
ErrorHandler:
        If Err.Number = cdlCancel Then Exit Sub
        If Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If
    End Sub

    ''' <summary>
    ''' Always rewrites ExistingFile in place. It resolves the name against datapath, copies the
    ''' file to "temporar" in datapath, deletes it, recreates it on channel 1 with a short two-line
    ''' header, and leaves the copy open on channel 2 for the caller to read.
    ''' </summary>
    Public Sub Save(ByRef ExistingFile As String)
        Dim strLine As String = ""
        On Error GoTo ErrorHandler
        If Mid(ExistingFile, 2, 1) = ":" Or Mid(ExistingFile, 1, 1) = "/" Then
            tfile = ExistingFile
        Else
            If Mid(datapath, Len(datapath), 1) = "\" Then
                tfile = datapath & ExistingFile
            Else
                tfile = datapath & "\" & ExistingFile
            End If
        End If
        If Mid(datapath, Len(datapath), 1) = "\" Then
            temporary_file = datapath & "temporar"
        Else
            temporary_file = datapath & "\temporar"
        End If
        FileClose(1)
        FileClose(2)
        If My.Computer.FileSystem.FileExists(temporary_file) Then
            My.Computer.FileSystem.DeleteFile(temporary_file)
        End If
        FileOpen(2, temporary_file, OpenMode.Output)
        FileOpen(1, tfile, OpenMode.Input)
401:
        If EOF(1) Then GoTo 501
        strLine = LineInput(1)
        PrintLine(2, strLine)
        GoTo 401
501:
        FileClose(2)
        FileClose(1)
        ' The copy is closed before the original is deleted and reopened for output, so from here
        ' on the old lines exist only in the temporary file.
        My.Computer.FileSystem.DeleteFile(tfile)
        FileOpen(1, tfile, OpenMode.Output)
        PrintLine(1, "#Modified from " & ExistingFile & " by the StateCU interface.")
        PrintLine(1, "# ---------------------------")
        ' Unlike SaveAs there is no existence prompt and no cleanup here; SaveRCUfile closes both
        ' channels and deletes the temporary file when it finishes.
        FileOpen(2, temporary_file, OpenMode.Input)
ErrorHandler:
        If Err.Number = cdlCancel Then Exit Sub
        If Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If
    End Sub

    ''' <summary>
    ''' Reads one yearly irrigation parameter record into the ByRef arguments, returning
    ''' efficiencies as percentages. Any rejection shows a message box and returns False.
    ''' </summary>
    Public Function blnReadIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWFloodAcreage As Single, ByRef sngSWSprinklerAcreage As Single, ByRef sngSWGWFloodAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean
        Dim sngSWGWTotalAcreage As Single

        'Determine if IPY file is new file or an old file
        If Len(RTrim(Mid(strRecord, 1, 90))) >= 80 Then
            'Blank values could be in the new file
            If Not blnReadNewIPYFileRecord(strRecord, intYear, strStructureID, sngCanalEfficiency, sngFloodEfficiency, sngSprinklerEfficiency, sngSWFloodAcreage, sngSWSprinklerAcreage, sngSWGWFloodAcreage, sngSWGWSprinklerAcreage, sngMaxPumpingRate, intGWMode, sngTotalAcreage) Then
                MsgBox("Error: Unable to read IPY file. Please check IPY file format.")
                Return False 'Function blnReadIPYFileRecord
            End If
        ElseIf Len(RTrim(Mid(strRecord, 1, 90))) >= 64 Then
            If Not blnReadOldIPYFileRecord(strRecord, intYear, strStructureID, sngCanalEfficiency, sngFloodEfficiency, sngSprinklerEfficiency, sngSWGWTotalAcreage, sngSWGWSprinklerAcreage, sngMaxPumpingRate, intGWMode, sngTotalAcreage) Then
                MsgBox("Error: Unable to read IPY file. Please check IPY file format.")
                Return False 'Function blnReadIPYFileRecord
            End If
            'Old file did not specify source of water (surface vs surface and ground), assume surface from old file
            sngSWSprinklerAcreage = 0
            ' The old record's combined surface-and-ground total is split into flood and sprinkler
            ' parts. For a total of 100 with 30 sprinkler, flood is 70. If sprinkler exceeds the
            ' total, the total is raised to match it and flood becomes 0.
            If sngSWGWSprinklerAcreage > sngSWGWTotalAcreage Then
                sngSWGWTotalAcreage = sngSWGWSprinklerAcreage
                sngSWGWFloodAcreage = 0
            Else
                sngSWGWFloodAcreage = sngSWGWTotalAcreage - sngSWGWSprinklerAcreage
            End If
            ' The remaining acreage is treated as surface-only flood. With a total of 150 and a
            ' combined 100 this gives 50; the result is clamped at 0, and it is 0 whenever the
            ' total is not positive.
            If sngTotalAcreage > 0 Then
                sngSWFloodAcreage = sngTotalAcreage - sngSWGWTotalAcreage
                If sngSWFloodAcreage < 0 Then
                    sngSWFloodAcreage = 0
                End If
            Else
                sngSWFloodAcreage = 0
            End If
        Else
            MsgBox("Error: Unable to read IPY file. Please check IPY file format.")
            Return False 'Function blnReadIPYFileRecord
        End If

        'Check irrigation efficiencies
        If sngCanalEfficiency < 0 Then
            MsgBox("Error: Canal efficiency < 0 in IPY file. Please check IPY file format.")
            Return False 'Function blnReadIPYFileRecord
        Else
            If sngCanalEfficiency <= 1 Then
                sngCanalEfficiency = sngCanalEfficiency * 100.0
            Else
                'do nothing
            End If
        End If
        If sngFloodEfficiency < 0 Then
            MsgBox("Error: Flood efficiency < 0 in IPY file. Please check IPY file format.")
            Return False 'Function blnReadIPYFileRecord
        Else
            If sngFloodEfficiency <= 1 Then
                sngFloodEfficiency = sngFloodEfficiency * 100.0
            Else
                'do nothing
            End If
        End If
        If sngSprinklerEfficiency < 0 Then
            MsgBox("Error: Sprinkler efficiency < 0 in IPY file. Please check IPY file format.")
            Return False 'Function blnReadIPYFileRecord
        Else
            If sngSprinklerEfficiency <= 1 Then
                sngSprinklerEfficiency = sngSprinklerEfficiency * 100.0
            Else
                'do nothing
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Splits the new layout by fixed columns: year 1-4, ID 6-17, three 6-column efficiencies from
    ''' 18, four 8-column acreages from 36, pumping rate 68-79, mode 80-83 and total 84-90. Val
    ''' turns a blank field, or one that does not start with a number, into 0, so the function
    ''' always returns True.
    ''' </summary>
    Public Function blnReadNewIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWFloodAcreage As Single, ByRef sngSWSprinklerAcreage As Single, ByRef sngSWGWFloodAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean

        intYear = Val(Trim(Mid(strRecord, 1, 4)))
        strStructureID = Trim(Mid(strRecord, 6, 12))
        sngCanalEfficiency = Val(Trim(Mid(strRecord, 18, 6)))
        sngFloodEfficiency = Val(Trim(Mid(strRecord, 24, 6)))
        sngSprinklerEfficiency = Val(Trim(Mid(strRecord, 30, 6)))
        sngSWFloodAcreage = Val(Trim(Mid(strRecord, 36, 8)))
        sngSWSprinklerAcreage = Val(Trim(Mid(strRecord, 44, 8)))
        sngSWGWFloodAcreage = Val(Trim(Mid(strRecord, 52, 8)))
        sngSWGWSprinklerAcreage = Val(Trim(Mid(strRecord, 60, 8)))
        sngMaxPumpingRate = Val(Trim(Mid(strRecord, 68, 12)))
        intGWMode = Val(Trim(Mid(strRecord, 80, 4)))
        sngTotalAcreage = Val(Trim(Mid(strRecord, 84, 7)))

        Return True 'Function blnReadNewIPYFileRecord
    End Function

    ''' <summary>
    ''' Old layout columns: year 1-4, ID 6-17, efficiencies from 18 as in the new layout, combined
    ''' total 36-43, combined sprinkler 44-51, pumping rate 52-63, mode 64-67 and total 68-74. The
    ''' function always returns True.
    ''' </summary>
    Public Function blnReadOldIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWGWTotalAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean
        'Assumes an old file will have blank values

        intYear = Val(Trim(Mid(strRecord, 1, 4)))
        strStructureID = Trim(Mid(strRecord, 6, 12))
        sngCanalEfficiency = Val(Trim(Mid(strRecord, 18, 6)))
        sngFloodEfficiency = Val(Trim(Mid(strRecord, 24, 6)))
        sngSprinklerEfficiency = Val(Trim(Mid(strRecord, 30, 6)))
        sngSWGWTotalAcreage = Val(Trim(Mid(strRecord, 36, 8)))
        sngSWGWSprinklerAcreage = Val(Trim(Mid(strRecord, 44, 8)))
        sngMaxPumpingRate = Val(Trim(Mid(strRecord, 52, 12)))
        intGWMode = Val(Trim(Mid(strRecord, 64, 4)))
        sngTotalAcreage = Val(Trim(Mid(strRecord, 68, 7)))

        Return True 'Function blnReadOldIPYFileRecord
    End Function

    ''' <summary>
    ''' Builds a 90-column new-layout record, right-aligning each value by prepending Space(width
    ''' minus its formatted length). Numbers are rounded to whole values, so efficiencies are
    ''' written as whole percentages. The mode fills columns 80-82 and the total 83-90; the reader's
    ''' 80-83 and 84-90 fields still parse these while the total stays under eight digits. A value
    ''' or ID wider than its field gives Space a negative count, which raises an error.
    ''' </summary>
    Public Function blnWriteNewIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWFloodAcreage As Single, ByRef sngSWSprinklerAcreage As Single, ByRef sngSWGWFloodAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean
        'Creates String Value for Appending to Data File
        strRecord = Space(4 - Len(VB6.Format(intYear, "###0"))) & VB6.Format(intYear, "###0") & Space(1) & Trim(strStructureID) & Space(12 - Len(Trim(strStructureID))) & Space(6 - Len(VB6.Format((sngCanalEfficiency), "###0"))) & VB6.Format((sngCanalEfficiency), "###0") & Space(6 - Len(VB6.Format((sngFloodEfficiency), "###0"))) & VB6.Format((sngFloodEfficiency), "###0") & Space(6 - Len(VB6.Format((sngSprinklerEfficiency), "###0"))) & VB6.Format((sngSprinklerEfficiency), "###0") & Space(8 - Len(VB6.Format((sngSWFloodAcreage), "#####0"))) & VB6.Format((sngSWFloodAcreage), "#####0") & Space(8 - Len(VB6.Format((sngSWSprinklerAcreage), "#####0"))) & VB6.Format((sngSWSprinklerAcreage), "#####0") & Space(8 - Len(VB6.Format((sngSWGWFloodAcreage), "#####0"))) & VB6.Format((sngSWGWFloodAcreage), "#####0") & Space(8 - Len(VB6.Format((sngSWGWSprinklerAcreage), "#####0"))) & _
            VB6.Format((sngSWGWSprinklerAcreage), "#####0") & Space(12 - Len(VB6.Format((sngMaxPumpingRate), "######0"))) & VB6.Format((sngMaxPumpingRate), "######0") & Space(3 - Len(VB6.Format((intGWMode), "0"))) & VB6.Format((intGWMode), "0") & Space(8 - Len(VB6.Format((sngTotalAcreage), "#####0"))) & VB6.Format((sngTotalAcreage), "#####0")

        Return True 'Function blnWriteNewIPYFileRecord

    End Function

    ''' <summary>
    ''' Old layout, up to 74 columns. Efficiencies go back to fractions with two decimals, e.g. 75
    ''' is written as 0.75, which the reader scales back to 75. Zeros are written as 0, so every
    ''' record is 74 long and is read back as old.
    ''' </summary>
    Public Function blnWriteOldIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWGWTotalAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean
        'Creates String Value for Appending to Data File
        strRecord = Space(4 - Len(VB6.Format(intYear, "###0"))) & VB6.Format(intYear, "###0") & Space(1) & Trim(strStructureID) & Space(12 - Len(Trim(strStructureID))) & Space(6 - Len(VB6.Format((sngCanalEfficiency / 100.0), "0.00"))) & VB6.Format((sngCanalEfficiency / 100.0), "0.00") & Space(6 - Len(VB6.Format((sngFloodEfficiency / 100.0), "0.00"))) & VB6.Format((sngFloodEfficiency / 100.0), "0.00") & Space(6 - Len(VB6.Format((sngSprinklerEfficiency / 100.0), "0.00"))) & VB6.Format((sngSprinklerEfficiency / 100.0), "0.00") & Space(8 - Len(VB6.Format((sngSWGWTotalAcreage), "#####0"))) & VB6.Format((sngSWGWTotalAcreage), "#####0") & Space(8 - Len(VB6.Format((sngSWGWSprinklerAcreage), "#####0"))) & VB6.Format((sngSWGWSprinklerAcreage), "#####0") & Space(12 - Len(VB6.Format((sngMaxPumpingRate), "######0"))) & VB6.Format((sngMaxPumpingRate), "######0") & Space(3 - Len(VB6.Format((intGWMode), "0"))) & VB6.Format((intGWMode), "0") & Space(8 - Len(VB6.Format((sngTotalAcreage), "#####0"))) & VB6.Format((sngTotalAcreage), "#####0")

        Return True 'Function blnWriteOldIPYFileRecord

    End Function
    ''' <summary>
    ''' Writes the control file body. Channel 2 must already be open for reading and channel 1 for
    ''' writing, as SaveAs or Save leave them. Leading "#" lines of the old file are copied first,
    ''' then one "key = path" line is written for each non-empty file variable in a fixed order.
    ''' </summary>
    Sub SaveRCUfile()
        Dim strdata As String

        Do
            'get information from the old control file.
            strdata = LineInput(2)
            ' The first line not starting with "#" ends the copy and is itself dropped, along with
            ' everything after it, because the entries below replace them. A file holding only "#"
            ' lines makes LineInput read past its end, which raises an error.
            If Mid(strdata, 1, 1) <> "#" Then Exit Do
            PrintLine(1, strdata)

        Loop

        'create new control file here
        If ccufile <> "" Then
            ' addpath rewrites the shared variable in place, so ccufile and the others keep the
            ' full path after this call.
            addpath(ccufile)
            PrintLine(1, "CUControl = ", ccufile)
        End If
        If clifile <> "" Then
            addpath(clifile)
            PrintLine(1, "ClimateStation = ", clifile)
        End If
        If tmpfile <> "" Then
            addpath(tmpfile)
            PrintLine(1, "MeanTemperature_Monthly = ", tmpfile)
        End If
        If pptfile <> "" Then
            addpath(pptfile)
            PrintLine(1, "Precipitation_Monthly = ", pptfile)
        End If
        If fdfile <> "" Then
            addpath(fdfile)
            PrintLine(1, "FrostDate_Yearly = ", fdfile)
        End If
        If cchfile <> "" Then
            addpath(cchfile)
            PrintLine(1, "CropCharacteristic = ", cchfile)
        End If

        If kbcfile <> "" Then
            addpath(kbcfile)
            PrintLine(1, "Blaney-Criddle_CropCoefficient = ", kbcfile)
        End If
        If strFile <> "" Then
            addpath(strFile)
            PrintLine(1, "Structure = ", strFile)
        End If
        If cdsfile <> "" Then
            addpath(cdsfile)
            PrintLine(1, "CropDistribution_Yearly = ", cdsfile)
        End If
        If ddhfile <> "" Then
            addpath(ddhfile)
            PrintLine(1, "Diversion_Historic_Monthly = ", ddhfile)
        End If

        If pvhfile <> "" Then
            addpath(pvhfile)
            PrintLine(1, "Well_Historic_Monthly = ", pvhfile)
        End If
        If ipyfile <> "" Then
            addpath(ipyfile)
            PrintLine(1, "IrrigationParameter_Yearly = ", ipyfile)
        End If

        If ddrfile <> "" Then
            addpath(ddrfile)
            PrintLine(1, "Diversion_Right = ", ddrfile)
        End If
        If admfile <> "" Then
            addpath(admfile)
            PrintLine(1, "AdministrationDate_Monthly = ", admfile)
        End If
        If addfile <> "" Then
            addpath(addfile)
            PrintLine(1, "AdministrationDate_Daily = ", addfile)
        End If

        If dddfile <> "" Then
            addpath(dddfile)
            PrintLine(1, "Diversion_Historic_Daily = ", dddfile)
        End If
        If drafile <> "" Then
            addpath(drafile)
            PrintLine(1, "Drain_Historic_Monthly = ", drafile)
        End If
        ' The GIS entries are resolved with addpath, which uses datapath rather than gispath.
        If stategis <> "" Then
            addpath(stategis)
            PrintLine(1, "gis_state = ", stategis)
        End If
        If divgis <> "" Then
            addpath(divgis)
            PrintLine(1, "gis_basins = ", divgis)
        End If
        If hydrogis <> "" Then
            addpath(hydrogis)
            PrintLine(1, "gis_rivers = ", hydrogis)
        End If

        If strucgis <> "" Then
            addpath(strucgis)
            PrintLine(1, "gis_structures = ", strucgis)
        End If
        If climgis <> "" Then
            addpath(climgis)
            PrintLine(1, "gis_climate_stations = ", climgis)
        End If

        If kpmfile <> "" Then
            addpath(kpmfile)
            PrintLine(1, "Penman_CropCoefficient = ", kpmfile)
        End If

        If tmxfile <> "" Then
            addpath(tmxfile)
            PrintLine(1, "MaxTemperature_Daily = ", tmxfile)
        End If
        If tmnfile <> "" Then
            addpath(tmnfile)
            PrintLine(1, "MinTemperature_Daily = ", tmnfile)
        End If
        If pdyfile <> "" Then
            addpath(pdyfile)
            PrintLine(1, "Precipitation_Daily = ", pdyfile)
        End If
        If solfile <> "" Then
            addpath(solfile)
            PrintLine(1, "SolarRadiation_Daily = ", solfile)
        End If
        If vapfile <> "" Then
            addpath(vapfile)
            PrintLine(1, "VaporPressure_Daily = ", vapfile)
        End If
        If wndfile <> "" Then
            addpath(wndfile)
            PrintLine(1, "Wind_Daily = ", wndfile)
        End If

        ' Closing here ends the channel pair opened by SaveAs or Save. The temporary file exists
        ' only when the old content was first copied, and it is deleted only if present.
        FileClose(1)
        FileClose(2)
        If My.Computer.FileSystem.FileExists(temporary_file) = True Then
            My.Computer.FileSystem.DeleteFile(temporary_file)
        End If
    End Sub

    ''' <summary>
    ''' Loads crop coefficients from kbcfile, resolved against datapath, into the shared arrays.
    ''' cropdata gets each crop name, croptyp 1 or 2 for the table kind found in the name, CUtyp the
    ''' method digit, and UserData1 and userdata2 the coefficient pairs. intKBCcount counts the
    ''' crops read. The function always returns True, and read errors are not caught here.
    ''' </summary>
    Function GetCropListFromKBCfile() As Boolean

        Dim intnumtype As Short
        Dim astring As String = ""
        If (Mid(kbcfile, 2, 1) = ":" Or Mid(kbcfile, 1, 1) = "/") Then
            FileOpen(1, kbcfile, OpenMode.Input)
        Else
            If (Mid(datapath, Len(datapath), 1) = "\") Then
                FileOpen(1, datapath & kbcfile, OpenMode.Input)
            Else
                FileOpen(1, datapath & "\" & kbcfile, OpenMode.Input)
            End If
        End If


        Dim intlen As Short
        Dim y As Short
        Dim x As Short
        Dim strvar As String
        Dim intItem As Short = 0
        ' All 50 slots of each list, and 50 by 50 of each coefficient table, are cleared so that
        ' no values from an earlier load remain.
        intKBCcount = 0
        For x = 1 To 50 'createCUType
            CUtyp(x) = 0
            cropdata(x) = 0
            croptyp(x) = 0
            For y = 1 To 50 'createUserdata
                UserData1(x, y) = 0
                userdata2(x, y) = 0
            Next y '50
        Next x '50
        ' Skips "#" comment lines. When the first other line is found, one more line is read and
        ' discarded as well, so the data starts after those two lines.
        Do While Not EOF(1)
            strvar = LineInput(1)

            'skips over any lines that start with #
            If Mid(strvar, 1, 1) <> "#" Then
                strvar = LineInput(1)
                Exit Do
            End If
        Loop
        Do While Not EOF(1)
            intKBCcount = intKBCcount + 1
            ' The leading index field is read into x only to move past it; x is then reused as the
            ' scan position.
            Input(1, x)
            Input(1, astring)
            intnumtype = 0

            intlen = Len(astring)
            For x = 1 To intlen
                ' Finds "Day" or "Percent" in the name and reads the method digit one character
                ' after the word. For "ALFALFA Day 2", "Day" starts at 9 and column 13 holds "2",
                ' so CUtyp becomes 2; any other character gives 0.
                If Mid(astring, x, 3) = "Day" Then
                    intnumtype = 1
                    If Mid(astring, x + 4, 1) = "1" Then
                        CUtyp(intKBCcount) = 1
                    ElseIf Mid(astring, x + 4, 1) = "2" Then
                        CUtyp(intKBCcount) = 2
                    ElseIf Mid(astring, x + 4, 1) = "3" Then
                        CUtyp(intKBCcount) = 3
                    ElseIf Mid(astring, x + 4, 1) = "4" Then
                        CUtyp(intKBCcount) = 4
                    Else
                        CUtyp(intKBCcount) = 0
                    End If
                End If
                If Mid(astring, x, 7) = "Percent" Then
                    intnumtype = 2
                    If Mid(astring, x + 8, 1) = "1" Then
                        CUtyp(intKBCcount) = 1
                    ElseIf Mid(astring, x + 8, 1) = "2" Then
                        CUtyp(intKBCcount) = 2
                    ElseIf Mid(astring, x + 8, 1) = "3" Then
                        CUtyp(intKBCcount) = 3
                    ElseIf Mid(astring, x + 8, 1) = "4" Then
                        CUtyp(intKBCcount) = 4
                    Else
                        CUtyp(intKBCcount) = 0
                    End If
                End If
                If intnumtype > 0 Then
                    Exit For
                End If
            Next 'x
            ' The name is everything before the matched word, trailing space included, so the
            ' example stores "ALFALFA ". With no match, x ends at the length plus one and the
            ' whole text is kept.
            cropdata(intKBCcount) = Mid(astring, 1, x - 1)
            croptyp(intKBCcount) = intnumtype
            ' A Day table holds 25 value pairs and a Percent table 21. Each pair is read in
            ' alternating order into the two arrays.
            If intnumtype = 1 Then
                For x = 1 To 25
                    Input(1, UserData1(intKBCcount, x))
                    Input(1, userdata2(intKBCcount, x))
                Next 'x
            ElseIf intnumtype = 2 Then
                For x = 1 To 21
                    Input(1, UserData1(intKBCcount, x))
                    Input(1, userdata2(intKBCcount, x))
                Next 'x
            Else
                ' A crop with neither word stops the loading, but it has already been counted in
                ' intKBCcount and stored with croptyp 0.
                Exit Do
            End If
        Loop

        FileClose(1)
        Return True
    End Function
    ''' <summary>
    ''' Loads crop coefficients from kpmfile into the same shared arrays, counting crops in
    ''' intKPMcount. It clears the arrays first and discards the same two header lines as
    ''' GetCropListFromKBCfile. Unlike that reader, it sets no CUtyp or croptyp and stops only at
    ''' end of file; it always returns True.
    ''' </summary>
    Function GetCropListFromKPMfile() As Boolean
        'Populates the cropdata array with the list of crops in
        ' the KPM file.
        '
        Dim strCrop As String = ""

        If (Mid(kpmfile, 2, 1) = ":" Or Mid(kpmfile, 1, 1) = "/") Then
            FileOpen(1, kpmfile, OpenMode.Input)
        Else
            If (Mid(datapath, Len(datapath), 1) = "\") Then
                FileOpen(1, datapath & kpmfile, OpenMode.Input)
            Else
                FileOpen(1, datapath & "\" & kpmfile, OpenMode.Input)
            End If
        End If

        Dim y As Short
        Dim x As Short
        Dim strvar As String
        Dim intItem As Short = 0
        intKPMcount = 0
        For x = 1 To 50 'createCUType
            CUtyp(x) = 0
            cropdata(x) = 0
            croptyp(x) = 0
            For y = 1 To 50 'createUserdata
                UserData1(x, y) = 0
                userdata2(x, y) = 0
            Next y '50
        Next x '50
        Do While Not EOF(1)
            strvar = LineInput(1)

            'skips over any lines that start with #
            If Mid(strvar, 1, 1) <> "#" Then
                strvar = LineInput(1)
                Exit Do
            End If
        Loop
        Do While Not EOF(1)
            intKPMcount = intKPMcount + 1
            Input(1, x)
            Input(1, strCrop)
            ' Unlike the other reader, the stored name is trimmed and is the whole name field.
            cropdata(intKPMcount) = Trim(strCrop)
            ' The table size comes from the first five letters of the trimmed, lower-cased name.
            ' "Alfalfa" gives 33 pairs, "Grass pasture" 11, and anything else 22. NumCropCoeff is
            ' shared and keeps the last crop's size after loading.
            Select Case LCase(Left(Trim(strCrop), 5))
                Case "alfal"
                    'a table of 22 crop coeffients and 11 water usages
                    NumCropCoeff = 33
                Case "grass"
                    'an array of 11 crop coeffients
                    NumCropCoeff = 11
                Case Else
                    'a table order of 22 crop coeffients
                    NumCropCoeff = 22
            End Select
            For x = 1 To NumCropCoeff
                Input(1, UserData1(intKPMcount, x))
                Input(1, userdata2(intKPMcount, x))
            Next 'x
        Loop
        FileClose(1)

        Return True
    End Function
End Module
