' Keeps the form's options consistent with each other and with the input file names held in shared
' state such as ddrfile, drafile, pptfile and pdyfile. When a choice needs a file whose name is
' empty, the handler warns and falls back to a safe choice. Many handlers chain: setting another
' control's Checked or Enabled raises that control's handler. So water supply drives water rights,
' ground water and output levels, output level 3 drives the 4WB checkbox, and that checkbox drives
' its combo. Validating handlers reset out-of-range years and precipitation parameters to
' defaults, and the late-bound eventSender.Checked calls rely on Option Strict Off.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports Microsoft.Office.Interop
Partial Friend Class frmStrucControl
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These five combos are usable only while SubIrrCheckBox is both enabled and checked; the two
    ''' SubIrrCheckBox handlers below keep that rule for either kind of change.
    ''' </summary>
    Public WithEvents Combo5 As System.Windows.Forms.ComboBox
    Public WithEvents Combo4 As System.Windows.Forms.ComboBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Drain0RadioButton is the fallback choice that the drain handlers below select when no drain
    ''' file is named.
    ''' </summary>
    Public WithEvents Drain0RadioButton As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Only a Yes choice raises this handler with Checked True; unchecking Yes, including the
    ''' forced uncheck inside this handler, runs the Else branch, which restores TMPiwatsup to 1 and
    ''' re-enables the ground water choice.
    ''' </summary>
    Private Sub optionWatRtYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionWatRtYes.CheckedChanged
        ' eventSender is Object, so .Checked is resolved at run time; any sender without a Checked
        ' property would fail here.
        If eventSender.Checked Then
            'check if Diversion Rights (*.ddr file) exist in Input Control File List (*.rcu)
            If ddrfile = "" Then
                ' Unchecking here raises this handler again with Checked False, so the Else branch
                ' also runs and resets TMPiwatsup and the ground water buttons before the warning
                ' appears.
                optionWatRtYes.Checked = False
                optionWatRtNo.Checked = True
                MyMsgBoxPrompt = "Must add a Direct Diversion Rights (*.ddr) file to the Input File List before selecting this option."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Else
                optionWatRtNo.Checked = False
                TMPiwatsup = 2
                ' Checking water supply may raise optionWatSupYes_CheckedChanged, which re-enables
                ' the ground water buttons; they are disabled only after that, so water rights
                ' leave ground water at No and locked.
                optionWatSupYes.Checked = True
                optionGWNo.Checked = True
                optionGWNo.Enabled = False
                optionGWYes.Enabled = False
                cmdDailyProcessingSwitch.Enabled = True
                Option1.Enabled = True
                Option2.Enabled = True
                Option3.Enabled = True
            End If
        Else
            ' Reached on any uncheck of Yes; this assignment causes no new event because the
            ' button is already unchecked.
            optionWatRtYes.Checked = False
            TMPiwatsup = 1
            optionGWNo.Enabled = True
            optionGWYes.Enabled = True
            cmdDailyProcessingSwitch.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Raised on a tab click; each tab has a frame in fraTab, and only the frame brought to the
    ''' front is visible.
    ''' </summary>
    Public Sub TabStrip1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabStrip1.ClickEvent

        'Show the appropriate frame
        fraTab((TabStrip1.SelectedItem.Index - 1)).BringToFront()

        'UPGRADE_ISSUE: TabStrip event TabStrip1.Click has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="E9BEFC6D-9593-4F51-A04E-F5DDFB4D6A7E"'

    End Sub
    ''' <summary>
    ''' A checked box enables all five combos and an unchecked one disables them; disabling
    ''' SubIrrCheckBox itself is handled separately below.
    ''' </summary>
    Private Sub SubIrrCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SubIrrCheckBox.CheckedChanged
        If SubIrrCheckBox.Checked Then
            Combo1.Enabled = True
            Combo2.Enabled = True
            Combo3.Enabled = True
            Combo4.Enabled = True
            Combo5.Enabled = True
        Else
            Combo1.Enabled = False
            Combo2.Enabled = False
            Combo3.Enabled = False
            Combo4.Enabled = False
            Combo5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A disabled checkbox forces the combos off even when it is still checked, so the combos stay
    ''' usable only when the box is both enabled and checked.
    ''' </summary>
    Private Sub SubIrrCheckBox_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SubIrrCheckBox.EnabledChanged
        If SubIrrCheckBox.Enabled Then
            If SubIrrCheckBox.Checked Then
                Combo1.Enabled = True
                Combo2.Enabled = True
                Combo3.Enabled = True
                Combo4.Enabled = True
                Combo5.Enabled = True
            Else
                Combo1.Enabled = False
                Combo2.Enabled = False
                Combo3.Enabled = False
                Combo4.Enabled = False
                Combo5.Enabled = False
            End If
        Else
            Combo1.Enabled = False
            Combo2.Enabled = False
            Combo3.Enabled = False
            Combo4.Enabled = False
            Combo5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' FourWBCombo follows the check state; the EnabledChanged handler below covers the checkbox
    ''' being locked by Option3.
    ''' </summary>
    Private Sub FourWBCheck_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FourWBCheck.CheckedChanged
        If FourWBCheck.Checked Then
            FourWBCombo.Enabled = True
        Else
            FourWBCombo.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Fires when Option3_CheckedChanged changes FourWBCheck.Enabled, so leaving output level 3
    ''' also disables the combo even if the box stays checked.
    ''' </summary>
    Private Sub FourWBCheck_enabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FourWBCheck.EnabledChanged
        If FourWBCheck.Enabled Then
            If FourWBCheck.Checked Then
                FourWBCombo.Enabled = True
            Else
                FourWBCombo.Enabled = False
            End If
        Else
            FourWBCombo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the start year within intRecBegYr to intRecEndYr; setting Cancel keeps focus in the
    ''' box. With records 1950 to 2010, an entry of 1940, 2020 or "abc" is reset to 1950, the record
    ''' start, for all three cases.
    ''' </summary>
    Private Sub txtInpBegYr_Validating(ByVal eventSender As Object, ByVal eventArgs As CancelEventArgs) Handles txtInpBegYr.Validating
        ' Starts from the incoming Cancel value so a cancel set earlier is not cleared; it is
        ' written back at the end.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim intInpBegYr As Integer
        If Integer.TryParse(txtInpBegYr.Text, intInpBegYr) Then
            Select Case intInpBegYr
                Case Is < intRecBegYr
                    Cancel = True
                    MsgBox("Analysis period start year must be within the available record years. Value reset.")
                    txtInpBegYr.Text = intRecBegYr.ToString
                Case Is > intRecEndYr
                    Cancel = True
                    MsgBox("Analysis period start year must be within the available record years. Value reset.")
                    txtInpBegYr.Text = intRecBegYr.ToString
                Case Else
            End Select
        Else
            Cancel = True
            MsgBox("Invalid analysis period start year. Value reset.")
            txtInpBegYr.Text = intRecBegYr.ToString
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Mirrors the start year check but always resets to intRecEndYr: with records 1950 to 2010,
    ''' entries of 1940, 2020 or text become 2010. It does not compare the end year with the start
    ''' year.
    ''' </summary>
    Private Sub txtInpEndYr_Validating(ByVal eventSender As Object, ByVal eventArgs As CancelEventArgs) Handles txtInpEndYr.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim intInpEndYr As Integer
        If Integer.TryParse(txtInpEndYr.Text, intInpEndYr) Then
            Select Case intInpEndYr
                Case Is < intRecBegYr
                    Cancel = True
                    MsgBox("Analysis period end year must be within the available record years. Value reset.")
                    txtInpEndYr.Text = intRecEndYr.ToString
                Case Is > intRecEndYr
                    Cancel = True
                    MsgBox("Analysis period end year must be within the available record years. Value reset.")
                    txtInpEndYr.Text = intRecEndYr.ToString
                Case Else
            End Select
        Else
            Cancel = True
            MsgBox("Invalid analysis period end year. Value reset.")
            txtInpEndYr.Text = intRecEndYr.ToString
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The range depends on the checked method: method 3 takes a maximum of 0 or more, method 4 a
    ''' fraction from 0 to 1, method 5 a curve number above 0 and up to 100, and any other method a
    ''' value of 0 or more. These resets call Focus instead of setting e.Cancel.
    ''' </summary>
    Private Sub EffPrecParam1TextBox_Validating(ByVal sender As Object,
                    ByVal e As CancelEventArgs) Handles EffPrecParam1TextBox.Validating
        If EffPrecOption3.Checked Then
            'maximum daily precipitation
            Dim fltTemp1 As Single
            If Single.TryParse(EffPrecParam1TextBox.Text, fltTemp1) Then
                ' Zero passes here, so a method 3 maximum of 0 is kept; only negative values and
                ' text are reset to 1.
                Select Case fltTemp1
                    Case Is < 0
                        MsgBox("Max daily precipitation must be a number >= 0. Value reset to 1 inch.")
                        fltTemp1 = 1.0
                        EffPrecParam1TextBox.Text = fltTemp1.ToString
                        EffPrecParam1TextBox.Focus()
                    Case Else
                End Select
            Else
                MsgBox("Max daily precipitation must be a number >= 0. Value reset to 1 inch.")
                fltTemp1 = 1.0
                EffPrecParam1TextBox.Text = fltTemp1.ToString
                EffPrecParam1TextBox.Focus()
            End If
        ElseIf EffPrecOption4.Checked Then
            'daily precipitation fraction
            Dim fltTemp2 As Single
            If Single.TryParse(EffPrecParam1TextBox.Text, fltTemp2) Then
                ' Both ends are inclusive: 0 and 1 are kept, and -0.1 or 1.5 are reset to 1.
                Select Case fltTemp2
                    Case Is < 0.0
                        MsgBox("Daily precipitation fraction must be a number between 0 and 1. Value reset to 1.")
                        fltTemp2 = 1.0
                        EffPrecParam1TextBox.Text = fltTemp2.ToString
                        EffPrecParam1TextBox.Focus()
                    Case Is > 1.0
                        MsgBox("Daily precipitation fraction must be a number between 0 and 1. Value reset to 1.")
                        fltTemp2 = 1.0
                        EffPrecParam1TextBox.Text = fltTemp2.ToString
                        EffPrecParam1TextBox.Focus()
                    Case Else
                End Select
            Else
                MsgBox("Daily precipitation fraction must be a number between 0 and 1. Value reset to 1.")
                fltTemp2 = 1.0
                EffPrecParam1TextBox.Text = fltTemp2.ToString
                EffPrecParam1TextBox.Focus()
            End If
        ElseIf EffPrecOption5.Checked Then
            'SCS curve
            Dim fltTemp3 As Single
            If Single.TryParse(EffPrecParam1TextBox.Text, fltTemp3) Then
                Select Case fltTemp3
                    ' Zero is refused for curve numbers, so a box left at "0" by ShowEffPrecParams
                    ' for a new method 5 choice is reset to 63 when it is left.
                    Case Is <= 0
                        MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 63.")
                        fltTemp3 = 63.0
                        EffPrecParam1TextBox.Text = fltTemp3.ToString
                        EffPrecParam1TextBox.Focus()
                    Case Is > 100
                        MsgBox("SCS NEH curve parameter must be a number > 0 and <= 100. Value reset to 63.")
                        fltTemp3 = 63.0
                        EffPrecParam1TextBox.Text = fltTemp3.ToString
                        EffPrecParam1TextBox.Focus()
                    Case Else
                End Select
            Else
                MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 63.")
                fltTemp3 = 63.0
                EffPrecParam1TextBox.Text = fltTemp3.ToString
                EffPrecParam1TextBox.Focus()
            End If
        Else
            'handles case where applied precipitation depth fraction box is 
            'hidden behind option 1 box when Precip Eff = option 1 
            Dim fltTemp5 As Single
            ' Fallback range for the other methods; 0 passes, which matches the "0" that
            ' ShowEffPrecParams puts in unused boxes.
            If Single.TryParse(EffPrecParam1TextBox.Text, fltTemp5) Then
                Select Case fltTemp5
                    Case Is < 0
                        MsgBox("Value must be a number >= 0. Value reset to 0.")
                        fltTemp5 = 0.0
                        EffPrecParam1TextBox.Text = fltTemp5.ToString
                        EffPrecParam1TextBox.Focus()
                    Case Else
                End Select
            Else
                MsgBox("Value must be a number >= 0. Value reset to 0.")
                fltTemp5 = 0.0
                EffPrecParam1TextBox.Text = fltTemp5.ToString
                EffPrecParam1TextBox.Focus()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The second box takes the second curve number when method 5 is checked, defaulting to 80 and
    ''' allowing values above 0 up to 100. For other methods it only needs a value of 0 or more.
    ''' </summary>
    Private Sub EffPrecparam2TextBox_Validating(ByVal sender As Object,
                ByVal e As CancelEventArgs) Handles EffPrecParam2TextBox.Validating
        If EffPrecOption5.Checked Then
            'SCS curve
            Dim fltTemp4 As Single
            If Single.TryParse(EffPrecParam2TextBox.Text, fltTemp4) Then
                Select Case fltTemp4
                    Case Is <= 0
                        MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 80.")
                        fltTemp4 = 80.0
                        EffPrecParam2TextBox.Text = fltTemp4.ToString
                        EffPrecParam2TextBox.Focus()
                    Case Is > 100
                        MsgBox("SCS NEH curve parameter must be a number > 0 and <= 100. Value reset to 80.")
                        fltTemp4 = 80.0
                        EffPrecParam2TextBox.Text = fltTemp4.ToString
                        EffPrecParam2TextBox.Focus()
                    Case Else
                End Select
            Else
                MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 80.")
                fltTemp4 = 80.0
                EffPrecParam2TextBox.Text = fltTemp4.ToString
                EffPrecParam2TextBox.Focus()
            End If
        Else
            Dim fltTemp As Single
            If Single.TryParse(EffPrecParam2TextBox.Text, fltTemp) Then
                Select Case fltTemp
                    Case Is < 0
                        MsgBox("Curve parameter must be a number >= 0. Value reset to 0.")
                        fltTemp = 0.0
                        EffPrecParam2TextBox.Text = fltTemp.ToString
                        EffPrecParam2TextBox.Focus()
                    Case Else
                End Select
            Else
                MsgBox("Curve parameter must be a number >= 0. Value reset to 0.")
                fltTemp = 0.0
                EffPrecParam2TextBox.Text = fltTemp.ToString
                EffPrecParam2TextBox.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The third box follows the same pattern with the third curve number and a default of 91; for
    ''' methods other than 5, any value of 0 or more is kept and negatives or text become 0.
    ''' </summary>
    Private Sub EffPrecparam3TextBox_Validating(ByVal sender As Object,
                                    ByVal e As CancelEventArgs) Handles EffPrecParam3TextBox.Validating
        If EffPrecOption5.Checked Then
            'SCS curve
            Dim fltTemp4 As Single
            If Single.TryParse(EffPrecParam3TextBox.Text, fltTemp4) Then
                Select Case fltTemp4
                    Case Is <= 0
                        MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 91.")
                        fltTemp4 = 91.0
                        EffPrecParam3TextBox.Text = fltTemp4.ToString
                        EffPrecParam3TextBox.Focus()
                    Case Is > 100
                        MsgBox("SCS NEH curve parameter must be a number > 0 and <= 100. Value reset to 91.")
                        fltTemp4 = 91.0
                        EffPrecParam3TextBox.Text = fltTemp4.ToString
                        EffPrecParam3TextBox.Focus()
                    Case Else
                End Select
            Else
                MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 91.")
                fltTemp4 = 91.0
                EffPrecParam3TextBox.Text = fltTemp4.ToString
                EffPrecParam3TextBox.Focus()
            End If
        Else
            Dim fltTemp As Single
            If Single.TryParse(EffPrecParam3TextBox.Text, fltTemp) Then
                Select Case fltTemp
                    Case Is < 0
                        MsgBox("Value must be a number >= 0. Value reset to 0.")
                        fltTemp = 0.0
                        EffPrecParam3TextBox.Text = fltTemp.ToString
                        EffPrecParam3TextBox.Focus()
                    Case Else
                End Select
            Else
                MsgBox("Value must be a number >= 0. Value reset to 0.")
                fltTemp = 0.0
                EffPrecParam3TextBox.Text = fltTemp.ToString
                EffPrecParam3TextBox.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selecting no drain needs no file, so a checked state leads to no action.
    ''' </summary>
    Private Sub Drain0RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Checked Then

        End If
    End Sub
    ''' <summary>
    ''' IDRAIN 1 needs a named drain file; when drafile is empty, the choice falls back to
    ''' Drain0RadioButton with a warning.
    ''' </summary>
    Private Sub Drain1RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Checked Then
            'check file button to see if file exists in listbox for option 1
            If drafile = "" Then
                'not in listbox
                Drain0RadioButton.Checked = True
                ' The MyMsgBox values are shared fields reused by other warnings, so each warning
                ' sets all three before calling MsgBox.
                MyMsgBoxPrompt = "Must add a Drain/Tailwater (*.dra) file to the Input File List (*.rcu) before setting IDRAIN=1."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Else
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Same rule as IDRAIN 1: an empty drafile sends the choice back to Drain0RadioButton with a
    ''' warning.
    ''' </summary>
    Private Sub Drain2RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sender.Checked Then
            'check file button to see if file exists in listbox
            If drafile = "" Then
                'not in listbox
                Drain0RadioButton.Checked = True
                MyMsgBoxPrompt =
                    "Must add a Drain/Tailwater (*.dra) file to the Input File List (*.rcu) before setting IDRAIN=2."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Else
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' The monthly time step takes effective precipitation methods 0 to 2 only.
    ''' </summary>
    Private Sub CUCalcOption1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CUCalcOption1.CheckedChanged
        ' Only the newly checked time step acts; unchecking leaves the work to the other option's
        ' handler.
        If eventSender.Checked Then
            EffPrecOption0.Enabled = True
            EffPrecOption1.Enabled = True
            EffPrecOption2.Enabled = True
            ' Disabling only blocks new choices of methods 3 to 5; their Checked state is left
            ' unchanged.
            EffPrecOption3.Enabled = False
            EffPrecOption4.Enabled = False
            EffPrecOption5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The daily time step takes all six effective precipitation methods.
    ''' </summary>
    Private Sub CUCalcOption5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CUCalcOption5.CheckedChanged
        ' Raised when the daily time step is checked, so every method becomes selectable again.
        If eventSender.Checked Then
            EffPrecOption0.Enabled = True
            EffPrecOption1.Enabled = True
            EffPrecOption2.Enabled = True
            EffPrecOption3.Enabled = True
            EffPrecOption4.Enabled = True
            EffPrecOption5.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the parameter boxes that a method takes (none, one or three). They are filled from cn
    ''' only when the file already uses that method, so a value meant for another method is not
    ''' carried over; otherwise they hold 0, which the boxes' Validating handlers accept for a box
    ''' that the method does not use.
    ''' </summary>
    Private Sub ShowEffPrecParams(ByVal strLabel As String, ByVal intBoxes As Short, ByVal intMethod As Short)
        ' The array order matches cn: box i shows cn(i + 1), so the first box holds cn(1).
        Dim boxes() As System.Windows.Forms.TextBox = {EffPrecParam1TextBox, EffPrecParam2TextBox, EffPrecParam3TextBox}
        EffPrecParamLabel.Text = strLabel
        ' A method with no boxes, such as None, also greys out the label.
        EffPrecParamLabel.Enabled = (intBoxes > 0)
        For i As Short = 0 To 2
            ' Boxes at or after intBoxes are disabled. With intBoxes 1, for method 3 or 4, only
            ' the first box is usable and the other two show "0".
            boxes(i).Enabled = (i < intBoxes)
            If i < intBoxes Then
                boxes(i).BackColor = System.Drawing.SystemColors.Window
            Else
                boxes(i).BackColor = System.Drawing.SystemColors.InactiveBorder
            End If
            ' For example, picking method 5 when iprec is 5 fills all three boxes from cn(1) to
            ' cn(3), while picking method 3 when iprec is 5 shows "0" in all three. VB's And here
            ' evaluates both sides.
            If i < intBoxes And iprec = intMethod Then boxes(i).Text = CStr(cn(i + 1)) Else boxes(i).Text = "0"
        Next i
    End Sub

    Private Sub EffPrecOption0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption0.CheckedChanged
        ' None uses no parameters, so every box is disabled and set to "0".
        If eventSender.Checked Then ShowEffPrecParams("", 0, 0)
    End Sub

    ''' <summary>
    ''' Methods 1 and 2 need the precipitation file of the CU time step: monthly for ioption 1,
    ''' daily for ioption 5. Without it the choice goes back to None.
    ''' </summary>
    Private Sub EffPrecOption1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption1.CheckedChanged
        If eventSender.Checked Then
            ' While Initializing is set, the file checks are skipped, so a method can be set
            ' before the file names are checked.
            If Not Initializing Then
                If ioption = 1 And pptfile = "" Then
                    MsgBox("Unable to select effective precipitation method 1 until a monthly precipitation file is defined.")
                    ' Checking None raises its handler, which already resets the boxes; Exit Sub
                    ' stops method 1's display from overwriting that.
                    EffPrecOption0.Checked = True
                    Exit Sub
                ElseIf ioption = 5 And pdyfile = "" Then
                    MsgBox("Unable to select effective precipitation method 1 until a daily precipitation file is defined.")
                    EffPrecOption0.Checked = True
                    Exit Sub
                End If
            End If
            ShowEffPrecParams("", 0, 1)
        End If
    End Sub

    ''' <summary>
    ''' Same file rule as method 1: monthly precipitation for ioption 1 and daily for ioption 5,
    ''' falling back to None without it.
    ''' </summary>
    Private Sub EffPrecOption2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption2.CheckedChanged
        If eventSender.Checked Then
            If Not Initializing Then
                If ioption = 1 And pptfile = "" Then
                    MsgBox("Unable to select effective precipitation method 2 until a monthly precipitation file is defined.")
                    EffPrecOption0.Checked = True
                    Exit Sub
                ElseIf ioption = 5 And pdyfile = "" Then
                    MsgBox("Unable to select effective precipitation method 2 until a daily precipitation file is defined.")
                    EffPrecOption0.Checked = True
                    Exit Sub
                End If
            End If
            ShowEffPrecParams("", 0, 2)
        End If
    End Sub

    ''' <summary>
    ''' Methods 3 to 5 are daily methods: refused with the monthly time step, and needing the daily
    ''' precipitation file with the daily one. A refused choice goes back to None.
    ''' </summary>
    Private Function EffPrecDailyMethodRefused(ByVal intMethod As Short) As Boolean
        ' Returns True only after a refusal and its message. For example, ioption 1 with method 4
        ' is always refused, even when files are named, while ioption 5 with a named pdyfile is
        ' accepted.
        If Initializing Then Return False
        If ioption = 1 Then
            MsgBox("Effective precipitation method " & intMethod & " is not valid for monthly Blaney-Criddle ET Method.")
        ElseIf ioption = 5 And pdyfile = "" Then
            MsgBox("Unable to select effective precipitation method " & intMethod & " until a daily precipitation file is defined.")
        Else
            Return False
        End If
        ' Falling back to None raises EffPrecOption0's handler, which clears the parameter boxes;
        ' callers then exit without showing their own boxes.
        EffPrecOption0.Checked = True
        Return True
    End Function

    Private Sub EffPrecOption3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption3.CheckedChanged
        If eventSender.Checked Then
            If EffPrecDailyMethodRefused(3) Then Exit Sub
            ' Method 3 has one parameter, the daily maximum, which EffPrecParam1TextBox's
            ' Validating handler checks as 0 or more.
            ShowEffPrecParams("Daily precip. max (in):", 1, 3)
        End If
    End Sub

    Private Sub EffPrecOption4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption4.CheckedChanged
        If eventSender.Checked Then
            If EffPrecDailyMethodRefused(4) Then Exit Sub
            ' Method 4 also has one parameter, a fraction that EffPrecParam1TextBox's Validating
            ' handler limits to 0 through 1.
            ShowEffPrecParams("Precip. fraction (0.0-1.0):", 1, 4)
        End If
    End Sub

    Private Sub EffPrecOption5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption5.CheckedChanged
        If eventSender.Checked Then
            If EffPrecDailyMethodRefused(5) Then Exit Sub
            ' Method 5 uses all three boxes, whose Validating handlers require each curve number
            ' to be above 0 and at most 100.
            ShowEffPrecParams("Curve numbers (I, II, III):", 3, 5)
        End If
    End Sub

    ''' <summary>
    ''' The land-category water budget (*.4WB, output level 4) adds to output level 3 only.
    ''' </summary>
    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        ' Changing Enabled raises FourWBCheck_enabledChanged, which also disables FourWBCombo when
        ' level 3 is left.
        FourWBCheck.Enabled = Option3.Checked
    End Sub

    ''' <summary>
    ''' With water supply, water rights and ground water can be chosen and every output level is
    ''' offered. Without it both are No and only the first output level is offered, as Load does
    ''' for ISUPLY 0.
    ''' </summary>
    Private Sub optionWatSupYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionWatSupYes.CheckedChanged
        ' Selections move to No and level 1 before the controls are disabled, so no disabled
        ' control is left selected; unchecking Option3 this way also locks the 4WB checkbox
        ' through Option3_CheckedChanged.
        If Not eventSender.Checked Then
            optionWatRtNo.Checked = True
            optionGWNo.Checked = True
            Option1.Checked = True
        End If
        optionWatRtYes.Enabled = eventSender.Checked
        optionWatRtNo.Enabled = eventSender.Checked
        optionGWYes.Enabled = eventSender.Checked
        optionGWNo.Enabled = eventSender.Checked
        Option2.Enabled = eventSender.Checked
        Option3.Enabled = eventSender.Checked
    End Sub

    ''' <summary>
    ''' Ground water (ISUPLY 4) and water rights (ISUPLY 2) exclude each other: while ground water
    ''' is on, water rights are No and locked.
    ''' </summary>
    Private Sub optionGWYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionGWYes.CheckedChanged
        ' Water rights are set to No first; if rights were Yes, that uncheck runs optionWatRtYes's
        ' Else branch and resets TMPiwatsup to 1.
        If eventSender.Checked Then optionWatRtNo.Checked = True
        optionWatRtYes.Enabled = Not eventSender.Checked
        optionWatRtNo.Enabled = Not eventSender.Checked
    End Sub

    ''' <summary>
    ''' The soil moisture options can be edited only while soil moisture is considered.
    ''' </summary>
    Private Sub chkSM_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSM.CheckStateChanged
        ' An indeterminate check state counts as not checked, so the edit button is disabled.
        cmdEditSM.Enabled = (chkSM.CheckState = System.Windows.Forms.CheckState.Checked)
    End Sub

    ''' <summary>
    ''' Edits the soil moisture options that SaveCCUfile writes (TMPis1-3, TMPiprytsm, TMPismcar,
    ''' TMPipresim). Each box starts from the current value; Cancel (an empty answer) keeps it.
    ''' </summary>
    Private Sub cmdEditSM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditSM.Click
        Dim strTitle As String = "StateCU - Soil Moisture Options"
        Dim strInput As String

        ' Each prompt shows the current values as its default, so pressing OK without typing keeps
        ' them; the three fractions are shown with two decimals, as in "0.50 0.50 0.50".
        strInput = InputBox("Initial soil moisture, senior junior other:", strTitle, Format(TMPis1, "0.00") & " " & Format(TMPis2, "0.00") & " " & Format(TMPis3, "0.00"))
        If strInput <> "" Then
            ' When GetThreeNumbersFromString returns False, only a message appears; the next
            ' prompt still follows.
            If Not GetThreeNumbersFromString(strInput, TMPis1, TMPis2, TMPis3) Then MsgBox("Three initial soil moisture fractions are needed.")
        End If
        strInput = InputBox("Operate soil moisture: 0 proration, 1 priority", strTitle, CStr(TMPiprytsm))
        ' Val reads the leading number and gives 0 for text with no number, so an entry such as
        ' "x" sets TMPiprytsm to 0.
        If strInput <> "" Then TMPiprytsm = Val(strInput)
        strInput = InputBox("Carry-over soil moisture coefficient:", strTitle, CStr(TMPismcar))
        If strInput <> "" Then TMPismcar = Val(strInput)
        ' The prompt shows 1 or 2 while TMPipresim stores 0 or 1, so stored 0 is shown as 1. An
        ' answer of 2 stores 1, and any other answer, such as 1 or 3, stores 0.
        strInput = InputBox("Initialize: 1 by user, 2 by presimulation", strTitle, CStr(TMPipresim + 1))
        If strInput <> "" Then TMPipresim = IIf(Val(strInput) = 2, 1, 0)
    End Sub

    Private Sub cmdDailyProcessingSwitch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDailyProcessingSwitch.Click
        ' ShowDialog blocks until the daily processing form closes, so no change here takes effect
        ' while it is open.
        frmDailyProcessing.ShowDialog()
        ' Disposing the default instance after closing means the next click creates a fresh form
        ' rather than reusing the closed one.
        frmDailyProcessing.Dispose()
    End Sub

End Class
