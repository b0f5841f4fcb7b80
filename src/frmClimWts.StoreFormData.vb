' Validates the weighted climate station form and, when every check passes, writes its ID, name,
' location fields and up to five station weights into the shared structure arrays, then returns
' True. The checks run in a fixed order: required ID and name, uniqueness for a new entry, nonzero
' weight totals, pairing of each selected station with a weight, a sum-to-one warning the user may
' accept, and data availability under ioption. The first failing check shows a message and exits
' with False before the shared arrays are written. After that, text fields are padded to fixed
' widths, the target index StrPos is found through iclim and ClimStaExists, and that entry's
' weight rows are rebuilt from the five combo rows in order.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop
Partial Friend Class frmClimWts
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only the assignment at the end returns True. Every earlier Exit Function, including those in
    ''' the error handler, leaves the initial False. A validation failure therefore stores nothing.
    ''' An error raised after the writes begin also returns False, but some arrays may already hold
    ''' new values.
    ''' </summary>
    Private Function GetClimateWtsFormData() As Boolean

        ' Any runtime error jumps to ErrHandler at the bottom, which decides whether to show a
        ' message.
        On Error GoTo ErrHandler

        Dim PosNam As Short
        Dim K As Short
        Dim StrPos As Short
        Dim NewStrID, NewStrName, NewStrLat, NewStrElev, TempString As String
        GetClimateWtsFormData = False

        ' Trim makes an ID of only spaces count as empty. Focus goes back to the box so the user
        ' can correct it.
        If Trim(txtID.Text) = "" Then
            MyMsgBoxPrompt = "Specify a Weighted Climate Station ID."
            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            txtID.Focus()
            Exit Function
        End If
        ' The space test runs on the trimmed ID, so leading or trailing spaces are accepted and
        ' later removed. An inner space, as in "AB 12", is rejected.
        If InStr(1, Trim(txtID.Text), " ") > 0 Then
            MyMsgBoxPrompt = "Climate Station ID may NOT contain a space."
            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            txtID.Focus()
            Exit Function
        End If

        If Trim(txtName.Text) = "" Then
            MyMsgBoxPrompt = "Specify a Weighted Climate Station Name."
            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            txtName.Focus()
            Exit Function
        End If

        'check if name and id already exists.
        If ClimStaExists = 0 And iclim = 0 Then
            ' Uniqueness is checked only when both flags are 0, which is the case that appends a
            ' new entry further down. Edits of an existing entry skip all four loops. The ID must
            ' differ from every climate station ID and every structure ID, and both sides are
            ' trimmed before comparing.
            For K = 1 To NumSta
                If Trim(txtID.Text) = Trim(StaID(K)) Then
                    MyMsgBoxPrompt = "ID already exists for a climate station, select a new ID."
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Provide Information"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    txtID.Focus()
                    Exit Function
                End If
            Next K
            ' Because both sides are trimmed, an ID such as "X1" is rejected when StrID holds "X1"
            ' followed by padding spaces.
            For K = 1 To NumStr
                If Trim(txtID.Text) = Trim(StrID(K)) Then
                    MyMsgBoxPrompt = "ID already exists for a structure, select a new ID."
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Provide Information"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    txtID.Focus()
                    Exit Function
                End If
            Next K

            ' Names get the same two-list check as IDs, against station names and then structure
            ' names.
            For K = 1 To NumSta
                If Trim(txtName.Text) = Trim(StaName(K)) Then
                    MyMsgBoxPrompt = "Name already exists for a climate station, select a new Name."
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Provide Information"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    txtName.Focus()
                    Exit Function
                End If
            Next K

            For K = 1 To NumStr
                If Trim(txtName.Text) = Trim(StrName(K)) Then
                    MyMsgBoxPrompt = "Name already exists for a structure, select a new Name."
                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Provide Information"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    txtName.Focus()
                    Exit Function
                End If
            Next K
        End If

20:
        ' Val turns blank or non-numeric text into 0, so a set of all-blank temperature weights
        ' sums to 0 and is rejected. Only the total is tested here. The per-row pairing comes
        ' next.
        If Val(txtTmpWt1.Text) + Val(txtTmpWt2.Text) + Val(txtTmpWt3.Text) + Val(txtTmpWt4.Text) + Val(txtTmpWt5.Text) = 0 Then
            MyMsgBoxPrompt = "Provide a temperature weight for the selected Climate Station(s)."
            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Function
        End If
        ' Precipitation weights must also have a nonzero total, independent of the temperature
        ' total.
        If Val(txtPptWt1.Text) + Val(txtPptWt2.Text) + Val(txtPptWt3.Text) + Val(txtPptWt4.Text) + Val(txtPptWt5.Text) = 0 Then
            MyMsgBoxPrompt = "Provide a precipitation weight for the selected Climate Station(s)."
            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
            MyMsgBoxTitle = "Provide Information"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Function
        End If

        ' Row N pairs ComboN with txtTmpWtN and txtPptWtN. A row that has a weight in either box
        ' but no station selected jumps to label 22. AndAlso skips the Val calls when the combo is
        ' filled.
        If Combo1.Text = "" AndAlso (Val(txtTmpWt1.Text) <> 0 Or Val(txtPptWt1.Text) <> 0) Then GoTo 22
        If Combo2.Text = "" AndAlso (Val(txtTmpWt2.Text) <> 0 Or Val(txtPptWt2.Text) <> 0) Then GoTo 22
        If Combo3.Text = "" AndAlso (Val(txtTmpWt3.Text) <> 0 Or Val(txtPptWt3.Text) <> 0) Then GoTo 22
        If Combo4.Text = "" AndAlso (Val(txtTmpWt4.Text) <> 0 Or Val(txtPptWt4.Text) <> 0) Then GoTo 22
        If Combo5.Text = "" AndAlso (Val(txtTmpWt5.Text) <> 0 Or Val(txtPptWt5.Text) <> 0) Then GoTo 22
        GoTo 23
22: 'if a Wt is specified, an Id must be selected
        MyMsgBoxPrompt = "There is a Climate Station Temp Wt or Precip Wt specified without an ID/Name selected."
        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
        MyMsgBoxTitle = "Provide Information or Remove the Temp Wt or Precip Wt."
        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        Exit Function
23:
        ' This is the reverse pairing: a selected station whose two weights are both 0 or blank
        ' jumps to label 24. Past both checks, each of the five rows is either fully empty or has
        ' a station plus at least one nonzero weight.
        If (Val(txtTmpWt1.Text) = 0 And Val(txtPptWt1.Text) = 0) AndAlso Combo1.Text <> "" Then GoTo 24
        If (Val(txtTmpWt2.Text) = 0 And Val(txtPptWt2.Text) = 0) AndAlso Combo2.Text <> "" Then GoTo 24
        If (Val(txtTmpWt3.Text) = 0 And Val(txtPptWt3.Text) = 0) AndAlso Combo3.Text <> "" Then GoTo 24
        If (Val(txtTmpWt4.Text) = 0 And Val(txtPptWt4.Text) = 0) AndAlso Combo4.Text <> "" Then GoTo 24
        If (Val(txtTmpWt5.Text) = 0 And Val(txtPptWt5.Text) = 0) AndAlso Combo5.Text <> "" Then GoTo 24
        GoTo 25
24:
        'if an Id is specified, a Wt must be specified
        MyMsgBoxPrompt = "There is a Climate Station ID/Name selected without a specified Temp Wt or Precip Wt."
        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
        MyMsgBoxTitle = "Provide Information or Remove the Climate Station ID/Name."
        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        Exit Function

25:     'validate weights
        ' A sum other than 1 is only a warning. OK continues with the weights as entered, and
        ' Cancel returns False. The sum is rounded to two decimals, the stored precision, before comparing.
        If System.Math.Round(Val(txtTmpWt1.Text) + Val(txtTmpWt2.Text) + Val(txtTmpWt3.Text) + Val(txtTmpWt4.Text) + Val(txtTmpWt5.Text), 2) <> 1 Then
            ' For example, three temperature weights of 0.33 sum to 0.99 and raise this warning.
            ' Three weights of 0.333 sum to 0.999, which rounds to 1.00 and passes without a
            ' prompt.
            MyMsgBoxPrompt = "The temperature weight fractions do not sum to 1.0.  Select the OK button to continue or the Cancel button to change a value."
            MyMsgBoxStyle = MsgBoxStyle.OkCancel
            MyMsgBoxTitle = "Warning"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            ' Cancel returns False so the user can change a value. OK falls through to the
            ' precipitation sum check.
            If MyMsgBoxResponse <> MsgBoxResult.Ok Then
                Exit Function
            End If
        End If

30:
        ' Precipitation weights get their own rounded warning, so the user may be prompted twice
        ' and must accept both to continue.
        If System.Math.Round(Val(txtPptWt1.Text) + Val(txtPptWt2.Text) + Val(txtPptWt3.Text) + Val(txtPptWt4.Text) + Val(txtPptWt5.Text), 2) <> 1 Then
            MyMsgBoxPrompt = "The precipitation weight fractions do not sum to 1.0.  Select the OK button to continue or the Cancel button to change a value."
            MyMsgBoxStyle = MsgBoxStyle.OkCancel
            MyMsgBoxTitle = "Warning"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            If MyMsgBoxResponse <> MsgBoxResult.Ok Then
                Exit Function
            End If
        End If

60:
        ' Each listed climate station is compared with all five rows. A row is checked only when
        ' its weight is nonblank and nonzero and its combo text exactly equals Sta_IDName for that
        ' station. A combo entry that matches no station therefore passes unchecked. The first
        ' station found lacking data ends the function with False.
        For PosNam = 1 To NumSta
            If txtTmpWt1.Text <> "" And Val(txtTmpWt1.Text) <> 0 Then
                If Combo1.Text = Sta_IDName(PosNam) Then
                    ' Which availability flags count depends on ioption. Under 1, the single
                    ' idcodet flag must be nonzero. Under 5, both idcodetmx and idcodetmn must be
                    ' nonzero. Any other ioption value skips the temperature test.
                    If (ioption = 1 And idcodet(PosNam) = 0) Or (ioption = 5 And (idcodetmx(PosNam) = 0 Or idcodetmn(PosNam) = 0)) Then
                        MyMsgBoxPrompt = "Temperature data are not available for " & Combo1.Text & ".  This climate station cannot be used in the temperature weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
            If txtTmpWt2.Text <> "" And Val(txtTmpWt2.Text) <> 0 Then
                If Combo2.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodet(PosNam) = 0) Or (ioption = 5 And (idcodetmx(PosNam) = 0 Or idcodetmn(PosNam) = 0)) Then
                        MyMsgBoxPrompt = "Temperature data are not available for " & Combo2.Text & ".  This climate station cannot be used in the temperature weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
            If txtTmpWt3.Text <> "" And Val(txtTmpWt3.Text) <> 0 Then
                If Combo3.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodet(PosNam) = 0) Or (ioption = 5 And (idcodetmx(PosNam) = 0 Or idcodetmn(PosNam) = 0)) Then
                        MyMsgBoxPrompt = "Temperature data are not available for " & Combo3.Text & ".  This climate station cannot be used in the temperature weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
            If txtTmpWt4.Text <> "" And Val(txtTmpWt4.Text) <> 0 Then
                If Combo4.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodet(PosNam) = 0) Or (ioption = 5 And (idcodetmx(PosNam) = 0 Or idcodetmn(PosNam) = 0)) Then
                        MyMsgBoxPrompt = "Temperature data are not available for " & Combo4.Text & ".  This climate station cannot be used in the temperature weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
            If txtTmpWt5.Text <> "" And Val(txtTmpWt5.Text) <> 0 Then
                If Combo5.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodet(PosNam) = 0) Or (ioption = 5 And (idcodetmx(PosNam) = 0 Or idcodetmn(PosNam) = 0)) Then
                        MyMsgBoxPrompt = "Temperature data are not available for " & Combo5.Text & ".  This climate station cannot be used in the temperature weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If

            ' Precipitation uses idcodep under ioption 1 and idcodepdy under ioption 5. It is
            ' checked only for rows with a nonzero precipitation weight. A station without
            ' precipitation data can therefore still carry a temperature weight alone.
            If txtPptWt1.Text <> "" And Val(txtPptWt1.Text) <> 0 Then
                If Combo1.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodep(PosNam) = 0) Or (ioption = 5 And idcodepdy(PosNam) = 0) Then
                        MyMsgBoxPrompt = "Precipitation data are not available for " & Combo1.Text & ".  This climate station cannot be used in the precipitation weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
            If txtPptWt2.Text <> "" And Val(txtPptWt2.Text) <> 0 Then
                If Combo2.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodep(PosNam) = 0) Or (ioption = 5 And idcodepdy(PosNam) = 0) Then
                        MyMsgBoxPrompt = "Precipitation data are not available for " & Combo2.Text & ".  This climate station cannot be used in the precipitation weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
            If txtPptWt3.Text <> "" And Val(txtPptWt3.Text) <> 0 Then
                If Combo3.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodep(PosNam) = 0) Or (ioption = 5 And idcodepdy(PosNam) = 0) Then
                        MyMsgBoxPrompt = "Precipitation data are not available for " & Combo3.Text & ".  This climate station cannot be used in the precipitation weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
            If txtPptWt4.Text <> "" And Val(txtPptWt4.Text) <> 0 Then
                If Combo4.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodep(PosNam) = 0) Or (ioption = 5 And idcodepdy(PosNam) = 0) Then
                        MyMsgBoxPrompt = "Precipitation data are not available for " & Combo4.Text & ".  This climate station cannot be used in the precipitation weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
            If txtPptWt5.Text <> "" And Val(txtPptWt5.Text) <> 0 Then
                If Combo5.Text = Sta_IDName(PosNam) Then
                    If (ioption = 1 And idcodep(PosNam) = 0) Or (ioption = 5 And idcodepdy(PosNam) = 0) Then
                        MyMsgBoxPrompt = "Precipitation data are not available for " & Combo5.Text & ".  This climate station cannot be used in the precipitation weighting."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                        MyMsgBoxTitle = "StateCUI Weighted Climate Stations"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Exit Function
                    End If
                End If
            End If
        Next PosNam

        ' Each text field is padded with trailing spaces to a fixed width. The loop runs from the
        ' trimmed length up to 11 and adds one space per pass, so the ID becomes 12 characters:
        ' "ABC" has length 3 and gets 9 spaces. An ID longer than 12 characters gets no spaces and
        ' is not shortened.
        NewStrID = Trim(txtID.Text)
        For PosNam = Len(Trim(txtID.Text)) To 11
            NewStrID = NewStrID & " "
        Next PosNam

        ' The name uses the same scheme with an upper bound of 23, giving names 24 characters
        ' wide.
        NewStrName = Trim(txtName.Text)
        For PosNam = Len(Trim(txtName.Text)) To 23
            NewStrName = NewStrName & " "
        Next PosNam

        ' Latitude is padded to 5 characters, and elevation below to 9.
        NewStrLat = Trim(txtLat.Text)
        For PosNam = Len(Trim(txtLat.Text)) To 4
            NewStrLat = NewStrLat & " "
        Next PosNam

        NewStrElev = Trim(txtElev.Text)
        For PosNam = Len(Trim(txtElev.Text)) To 8
            NewStrElev = NewStrElev & " "
        Next PosNam

        ' TempStrLoc1 and TempStrLoc2 are not locals. They are trimmed and re-padded in place, to
        ' 20 and 8 characters. Trimming first keeps the width fixed if this runs again on values
        ' that are already padded.
        TempString = Trim(TempStrLoc1)
        TempStrLoc1 = TempString
        For PosNam = Len(Trim(TempString)) To 19
            TempStrLoc1 = TempStrLoc1 & " "
        Next PosNam

        TempString = Trim(TempStrLoc2)
        TempStrLoc2 = TempString
        For PosNam = Len(Trim(TempString)) To 7
            TempStrLoc2 = TempStrLoc2 & " "
        Next PosNam

        ' Selects the entry to overwrite by placing its ID in TempString. A brand-new station is
        ' first appended at NumStr + 1. An edited one takes the ID in column 1 of the selected row
        ' of ListView1 on frmClimInfo_Alternative, or of ListView2 on frmStrucInfo when iclim is
        ' 1. If no row is selected, SelectedItems(0) raises an error, which ErrHandler reports.
        Select Case iclim
            Case 0
                Select Case ClimStaExists
                    Case 0 'climate station does not already exist in the list.

                        ' The new entry receives every field, including both location strings.
                        ' Those two are written only here, so the edit paths leave StrLoc1 and
                        ' StrLoc2 as they were.
                        NumStr = NumStr + 1
                        StrID(NumStr) = NewStrID
                        StrName(NumStr) = NewStrName
                        Str_IDName(NumStr) = NewStrID & NewStrName
                        StrLat(NumStr) = NewStrLat
                        StrElev(NumStr) = NewStrElev
                        StrLoc1(NumStr) = TempStrLoc1
                        StrLoc2(NumStr) = TempStrLoc2

                        ' The new entry is the last one and its ID passed the uniqueness checks,
                        ' so the search below lands on NumStr. This lets the add and edit paths
                        ' share the replacement code.
                        TempString = Trim(StrID(NumStr))
                    Case 1 'ClimStaExists,climate station is in the list and fields have changed.
                        TempString = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                    Case 2 'ClimStaExists,weighted climate station is in the list and fields have changed.
                        TempString = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                End Select
            Case 1
                TempString = Trim(frmStrucInfo.ListView2.SelectedItems(0).SubItems(1).Text)

        End Select
        ' The loop does not stop at a match, so StrPos ends at the last entry whose trimmed ID
        ' equals TempString. With no match, StrPos keeps its starting value of 0.
        For K = 1 To NumStr
            If Trim(StrID(K)) = Trim(TempString) Then
                StrPos = K
            End If
        Next K
        'replace the station selected with new information.
        StrID(StrPos) = NewStrID
        ' An edit may change both the ID and the name. Str_IDName is rebuilt from the padded
        ' pieces, so its first 12 characters are the ID.
        StrName(StrPos) = NewStrName
        Str_IDName(StrPos) = NewStrID & NewStrName
        StrLat(StrPos) = NewStrLat
        StrElev(StrPos) = NewStrElev

        ' The weight count is reset and rebuilt from scratch, so rows cleared on the form
        ' disappear from storage. Rows fill slots from 1 upward in combo order and skip blank
        ' combos. For example, if only Combo2 and Combo4 hold stations, they become slots 1 and 2.
        NumWts(StrPos) = 0
        ClearWtdClimID(StrPos)
        ' Only a nonblank combo adds a slot. Its stored ID is the first 12 characters of the combo
        ' text, matching the padded ID width used above.
        If Combo1.Text <> "" Then
            NumWts(StrPos) = NumWts(StrPos) + 1
            WtdClimID(StrPos, NumWts(StrPos)) = VB.Mid(Combo1.Text, 1, 12)
            If txtTmpWt1.Text <> "" Then
                ' Weights are stored as text with two decimals: "0.333" becomes "0.33" and ".5"
                ' becomes "0.50". A blank box stores "0.00".
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtTmpWt1.Text), "#0.00")
            Else
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If txtPptWt1.Text <> "" Then
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtPptWt1.Text), "#0.00")
            Else
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            ' Orographic adjustments are stored only when the row's check box is ticked and at
            ' least one adjustment box is filled. CheckState > 0 treats both Checked and
            ' Indeterminate as ticked. A blank temperature adjustment then defaults to "0.00" and
            ' a blank precipitation adjustment to "1.00". Otherwise both are stored as empty
            ' strings.
            If Check1.CheckState > 0 Then
                If Trim(txtOroTmpAdj1.Text) <> "" Or Trim(txtOroPptAdj1.Text) <> "" Then
                    If Trim(txtOroTmpAdj1.Text) <> "" Then
                        ' For example, a temperature adjustment of "-1.5" with an empty
                        ' precipitation box stores "-1.50" and "1.00".
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroTmpAdj1.Text), "####0.00"))
                    Else
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("0"), "####0.00"))
                    End If
                    If Trim(txtOroPptAdj1.Text) <> "" Then
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroPptAdj1.Text), "####0.00"))
                    Else
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("1.00"), "####0.00"))
                    End If
                Else
                    OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                    OroPptAdj(StrPos, NumWts(StrPos)) = ""
                End If
            Else
                OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                OroPptAdj(StrPos, NumWts(StrPos)) = ""

            End If
        End If

        ' Rows 2 to 5 repeat row 1 with their own controls. NumWts advances only for filled
        ' combos, so each row's slot depends on how many rows above it were filled.
        If Combo2.Text <> "" Then
            NumWts(StrPos) = NumWts(StrPos) + 1
            WtdClimID(StrPos, NumWts(StrPos)) = VB.Mid(Combo2.Text, 1, 12)
            If txtTmpWt2.Text <> "" Then
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtTmpWt2.Text), "#0.00")
            Else
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If txtPptWt2.Text <> "" Then
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtPptWt2.Text), "#0.00")
            Else
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If Check2.CheckState > 0 Then
                If Trim(txtOroTmpAdj2.Text) <> "" Or Trim(txtOroPptAdj2.Text) <> "" Then
                    If Trim(txtOroTmpAdj2.Text) <> "" Then
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroTmpAdj2.Text), "####0.00"))
                    Else
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("0"), "####0.00"))
                    End If
                    If Trim(txtOroPptAdj2.Text) <> "" Then
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroPptAdj2.Text), "####0.00"))
                    Else
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("1.00"), "####0.00"))
                    End If
                Else
                    OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                    OroPptAdj(StrPos, NumWts(StrPos)) = ""
                End If
            Else
                OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                OroPptAdj(StrPos, NumWts(StrPos)) = ""
            End If
        End If

        ' Row 3 follows the same storage rules and is written at the next free slot.
        If Combo3.Text <> "" Then
            NumWts(StrPos) = NumWts(StrPos) + 1
            WtdClimID(StrPos, NumWts(StrPos)) = VB.Mid(Combo3.Text, 1, 12)
            If txtTmpWt3.Text <> "" Then
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtTmpWt3.Text), "#0.00")
            Else
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If txtPptWt3.Text <> "" Then
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtPptWt3.Text), "#0.00")
            Else
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If Check3.CheckState > 0 Then
                If Trim(txtOroTmpAdj3.Text) <> "" Or Trim(txtOroPptAdj3.Text) <> "" Then
                    If Trim(txtOroTmpAdj3.Text) <> "" Then
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroTmpAdj3.Text), "####0.00"))
                    Else
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("0"), "####0.00"))
                    End If
                    If Trim(txtOroPptAdj3.Text) <> "" Then
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroPptAdj3.Text), "####0.00"))
                    Else
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("1.00"), "####0.00"))
                    End If
                Else
                    OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                    OroPptAdj(StrPos, NumWts(StrPos)) = ""
                End If
            Else
                OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                OroPptAdj(StrPos, NumWts(StrPos)) = ""
            End If
        End If

        ' Row 4 follows the same rules. Its slot is 1 plus the count of filled combos among rows 1
        ' to 3.
        If Combo4.Text <> "" Then
            NumWts(StrPos) = NumWts(StrPos) + 1
            WtdClimID(StrPos, NumWts(StrPos)) = VB.Mid(Combo4.Text, 1, 12)
            If txtTmpWt4.Text <> "" Then
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtTmpWt4.Text), "#0.00")
            Else
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If txtPptWt4.Text <> "" Then
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtPptWt4.Text), "#0.00")
            Else
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If Check4.CheckState > 0 Then
                If Trim(txtOroTmpAdj4.Text) <> "" Or Trim(txtOroPptAdj4.Text) <> "" Then
                    If Trim(txtOroTmpAdj4.Text) <> "" Then
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroTmpAdj4.Text), "####0.00"))
                    Else
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("0"), "####0.00"))
                    End If
                    If Trim(txtOroPptAdj4.Text) <> "" Then
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroPptAdj4.Text), "####0.00"))
                    Else
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("1.00"), "####0.00"))
                    End If
                Else
                    OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                    OroPptAdj(StrPos, NumWts(StrPos)) = ""
                End If
            Else
                OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                OroPptAdj(StrPos, NumWts(StrPos)) = ""
            End If
        End If

        ' Row 5 is the last, so at most five slots are filled for an entry.
        If Combo5.Text <> "" Then
            NumWts(StrPos) = NumWts(StrPos) + 1
            WtdClimID(StrPos, NumWts(StrPos)) = VB.Mid(Combo5.Text, 1, 12)
            If txtTmpWt5.Text <> "" Then
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtTmpWt5.Text), "#0.00")
            Else
                TmpWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If txtPptWt5.Text <> "" Then
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val(txtPptWt5.Text), "#0.00")
            Else
                PptWt(StrPos, NumWts(StrPos)) = VB6.Format(Val("0"), "#0.00")
            End If
            If Check5.CheckState > 0 Then
                If Trim(txtOroTmpAdj5.Text) <> "" Or Trim(txtOroPptAdj5.Text) <> "" Then
                    If Trim(txtOroTmpAdj5.Text) <> "" Then
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroTmpAdj5.Text), "####0.00"))
                    Else
                        OroTmpAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("0"), "####0.00"))
                    End If
                    If Trim(txtOroPptAdj5.Text) <> "" Then
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val(txtOroPptAdj5.Text), "####0.00"))
                    Else
                        OroPptAdj(StrPos, NumWts(StrPos)) = Trim(VB6.Format(Val("1.00"), "####0.00"))
                    End If
                Else
                    OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                    OroPptAdj(StrPos, NumWts(StrPos)) = ""
                End If
            Else
                OroTmpAdj(StrPos, NumWts(StrPos)) = ""
                OroPptAdj(StrPos, NumWts(StrPos)) = ""
            End If
        End If

        ' This line is reached only after every check passes and each filled row is stored. It is
        ' the only path that returns True.
        GetClimateWtsFormData = True
        Exit Function
ErrHandler:
        ' An error whose number equals cdlCancel returns False without a message. Any other
        ' positive error number shows its description before returning False.
        If Err.Number = cdlCancel Then
            Exit Function
        ElseIf Err.Number > 0 Then
            MyMsgBoxPrompt = Err.Description
            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
            MyMsgBoxTitle = "StateCUI"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If
        Exit Function
    End Function
End Class
