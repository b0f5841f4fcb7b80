Imports System.IO
Imports Xunit
Imports statecui

''' <summary>
''' Edit > Model Control Options: frmClimControl (iclim 0) and frmStrucControl (iclim 1) read the
''' control file, enable and grey their options, and save the file that reopening reads back.
''' The daily processing forms are reached from frmStrucControl.
''' </summary>
Public Class ControlOptionsTests

    ''' <summary>The structure sample with its daily files (rights, monthly administration, daily diversions).</summary>
    Private Shared Function CopyDailyScenario() As String
        Dim folder As String = CopyScenario("basin")
        ' Files in data/basindaily beside the test binaries overwrite same-named sample files (the
        ' True argument), and the rest are added.
        For Each file As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "basindaily"))
            System.IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)), True)
        Next
        Return folder
    End Function

    ''' <summary>The control file's records: the lines after the "#" lines, as openscen counts them.</summary>
    Private Shared Function Records(ByVal ccu As String) As String()
        ' Only lines that start with # are dropped, so the indexes the tests use, such as recs(5)
        ' or recs(13), count the remaining lines from 0.
        Return File.ReadAllLines(ccu).Where(Function(l) Not l.StartsWith("#")).ToArray()
    End Function

    <Fact>
    Public Sub ClimateOptionsAreSavedFromTheMenuAndReadBackOnReopening()
        Dim folder As String = CopyScenario("climbasin")
        Using watcher As New ModalWatcher
            ' The climate sample is opened through its own response file name and must open with
            ' no message.
            Dim main As initfm = OpenScenario(folder, "climbasin.rcu")
            Assert.Empty(watcher.Messages)
            ' The scenario has iclim 0, so Model Control Options shows frmClimControl.
            Assert.Equal(0, CInt(Dimensions.iclim))
            watcher.Dialogs("frmClimControl") =
                Sub(f)
                    Dim form As frmClimControl = CType(f, frmClimControl)
                    Assert.Equal({"General", "Analysis Options"}, form.TabStripclim.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
                    Assert.Equal("One-station climate station scenario", form.txtComent1.Text)
                    Assert.True(form.EffPrecOption0.Checked)
                    form.TabStripclim.SelectedIndex = 1
                    ' Selecting the second tab brings its frame to the front; child index 0 is the
                    ' top of the z-order.
                    Assert.Equal(0, form.Controls.GetChildIndex(form.fraTabclim(1)))
                    form.txtComent1.Text = "Edited climate scenario"
                    form.EffPrecOption2.Checked = True
                    ' The save's own modal dialog opens while this one is handled, so a second
                    ' watcher answers it: the scenario file is not rewritten.
                    Using inner As New ModalWatcher
                        inner.Dialogs("frmScenSave") = Sub(d) d.Close()
                        form.mnuSave_Click(Nothing, EventArgs.Empty)
                        Assert.Empty(inner.Messages)
                    End Using
                End Sub
            ' The menu handler shows the form modally; the handler registered above runs while it
            ' is up, and the call returns after it closes.
            main.mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)

            Dim recs() As String = Records(Path.Combine(folder, "climbasin.ccu"))
            ' Seven records remain: the first is the comment, and the sixth starts with the
            ' effective precipitation method, 2 after EffPrecOption2.
            Assert.Equal(7, recs.Length)
            Assert.Equal("Edited climate scenario", recs(0))
            Assert.StartsWith("2 ", recs(5))
            ' Reopening reloads the saved file into the Dimensions values checked after both
            ' blocks.
            OpenScenario(folder, "climbasin.rcu")
            Assert.Empty(watcher.Messages)
        End Using
        ' Shown again, the form reads the saved method and shows the page of the tab it is on.
        Using watcher As New ModalWatcher
            watcher.Dialogs("frmClimControl") =
                Sub(f)
                    Dim form As frmClimControl = CType(f, frmClimControl)
                    Assert.True(form.EffPrecOption2.Checked)
                    ' Whatever tab is selected on showing, its frame is at the front.
                    Assert.Equal(0, form.Controls.GetChildIndex(form.fraTabclim(form.TabStripclim.SelectedIndex)))
                End Sub
            ' MainWindow() supplies the main form here, because main belonged to the earlier
            ' block.
            MainWindow().mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)
        End Using
        ' These are the reopened values: the comment, method 2 and the period 2001-2002.
        Assert.Equal("Edited climate scenario", Dimensions.scencom1)
        Assert.Equal(2, CInt(Dimensions.iprec))
        Assert.Equal(2001, CInt(Dimensions.intInpBegYr))
        Assert.Equal(2002, CInt(Dimensions.intInpEndYr))
    End Sub

    <Fact>
    Public Sub StructureOptionsAreSavedAndReadBackOnReopening()
        Dim folder As String = CopyScenario("basin")
        Using watcher As New ModalWatcher
            ' Saving shows the scenario save form, which is closed unanswered, as in the climate
            ' test.
            watcher.Dialogs("frmScenSave") = Sub(f) f.Close()
            OpenScenario(folder)
            ' The form is shown non-modally through My.Forms' default instance, so the test drives
            ' it directly rather than from a dialog handler.
            Dim form As frmStrucControl = statecui.My.MyProject.Forms.frmStrucControl
            form.Show()
            Assert.Equal({"General", "Analysis Options", "Output Options"}, form.TabStrip1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
            form.TabStrip1.SelectedIndex = 2
            Assert.Equal(0, form.Controls.GetChildIndex(form.fraTab(2)))

            ' As read: SCS monthly precipitation (its monthly time step greys the daily methods),
            ' water supply, output level 3 without the land-category budget.
            Assert.True(form.EffPrecOption1.Checked)
            ' With the monthly time step, the three daily methods are disabled; Or folds them into
            ' one assertion.
            Assert.False(form.EffPrecOption3.Enabled Or form.EffPrecOption4.Enabled Or form.EffPrecOption5.Enabled)
            Assert.Equal("0", form.EffPrecParam1TextBox.Text)
            Assert.True(form.optionWatSupYes.Checked)
            Assert.True(form.Option3.Checked)
            Assert.True(form.FourWBCheck.Enabled)
            ' The water-budget structure list stays disabled until its check box is ticked.
            Assert.False(form.FourWBCombo.Enabled)
            form.txtComment1.Text = "Edited structure scenario"
            form.EffPrecOption2.Checked = True
            form.optionBasicInpSum.Checked = True
            form.chkSM.CheckState = CheckState.Checked
            Assert.True(form.cmdEditSM.Enabled)
            form.FourWBCheck.Checked = True
            Assert.True(form.FourWBCombo.Enabled)
            ' Index 1 of the list is structure 0100502, which is saved with the output level in
            ' record 13.
            form.FourWBCombo.SelectedIndex = 1
            form.SubIrrCheckBox.Checked = True
            ' Combo2's lowercase corn_grain is saved as CORN_GRAIN.TR21 in record 15, and Combo1
            ' shows it again on reopening.
            form.Combo2.SelectedItem = "corn_grain"
            form.Check2.Checked = True
            form.FillAllRadioButton.Checked = True
            form.mnuSave_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)
            ' The save also hides the form.
            Assert.False(form.Visible)
            Dim recs() As String = Records(Path.Combine(folder, "basin.ccu"))
            Assert.Equal("Edited structure scenario", recs(0))
            Assert.StartsWith("4 0100502 ", recs(13))
            Assert.Equal("CORN_GRAIN.TR21", recs(15))
            ' After these choices the file has 21 records.
            Assert.Equal(21, recs.Length)

            ' Reopening reads the saved file into Dimensions, where each choice made above is
            ' checked.
            OpenScenario(folder)
            Assert.Empty(watcher.Messages)
            Assert.Equal("Edited structure scenario", Dimensions.scencom1)
            Assert.Equal(2, CInt(Dimensions.iprec))
            Assert.Equal(1, CInt(Dimensions.iwatsup))
            Assert.Equal(0, CInt(Dimensions.inpsum))
            Assert.Equal(1, CInt(Dimensions.ismsw))
            Assert.Equal(4, CInt(Dimensions.iout1))
            Assert.Equal("0100502", Dimensions.s4WBStrID)
            Assert.Equal(1, CInt(Dimensions.iflood))
            Assert.Equal("CORN_GRAIN.TR21", Dimensions.strRepCrop(1))
            Assert.Equal(1, CInt(Dimensions.iddc))
            Assert.Equal(5, CInt(Dimensions.idaily))
            Assert.Equal("99999.00000", Dimensions.iwrad)
            Assert.Equal(2, CInt(Dimensions.imiss2))

            ' Reopened, the form shows what was saved.
            form = statecui.My.MyProject.Forms.frmStrucControl
            form.Show()
            Assert.True(form.EffPrecOption2.Checked)
            Assert.True(form.FourWBCheck.Checked)
            Assert.StartsWith("0100502", form.FourWBCombo.Text)
            Assert.Equal("corn_grain", form.Combo1.Text)
            Assert.True(form.chkSM.Checked)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OptionsOpenedAgainForAnotherScenarioShowAndSaveThatScenariosChoices()
        ' A ground water scenario's options are viewed, then another scenario's are saved.
        Dim groundWater As String = CopyScenario("basin")
        Dim ccu As String = Path.Combine(groundWater, "basin.ccu")
        ' The first character of the isuply line becomes 4, a setting that shows optionGWYes
        ' checked.
        File.WriteAllLines(ccu, File.ReadAllLines(ccu).Select(Function(l) If(l.Contains("- isuply"), "4" & l.Substring(1), l)))
        Dim folder As String = CopyScenario("basin")
        Dim groundWaterShown As New List(Of Boolean)
        Dim listed As Integer
        Using watcher As New ModalWatcher
            watcher.Dialogs("frmStrucControl") = Sub(f) groundWaterShown.Add(CType(f, frmStrucControl).optionGWYes.Checked)
            ' Only the first scenario's form is shown here, to record its ground water choice.
            OpenScenario(groundWater).mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
        End Using
        Using watcher As New ModalWatcher
            Dim main As initfm = OpenScenario(folder)
            watcher.Dialogs("frmStrucControl") =
                Sub(f)
                    Dim form As frmStrucControl = CType(f, frmStrucControl)
                    ' The same form, opened for the second scenario, shows that scenario's own
                    ' choice; True then False proves nothing carried over.
                    groundWaterShown.Add(form.optionGWYes.Checked)
                    ' For this scenario the structure list holds two entries.
                    listed = form.FourWBCombo.Items.Count
                    ' The save's own modal dialog takes a second watcher.
                    Using inner As New ModalWatcher
                        inner.Dialogs("frmScenSave") = Sub(d) d.Close()
                        form.mnuSave_Click(Nothing, EventArgs.Empty)
                        ' The inner watcher's messages are moved to the outer one, so the
                        ' Assert.Empty below covers the save as well.
                        watcher.Messages.AddRange(inner.Messages)
                    End Using
                End Sub
            main.mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)
        End Using
        Assert.Equal({True, False}, groundWaterShown)
        Assert.Equal(2, listed)
        ' Record 7, isuply, is saved as this scenario's 1, not the 4 shown before.
        Assert.StartsWith("1 ", Records(Path.Combine(folder, "basin.ccu"))(7))
    End Sub

    <Fact>
    Public Sub OptionsNeedingAMissingFileAreRefused()
        ' Water rights need a rights file (*.ddr), which the sample does not list.
        Dim folder As String = CopyScenario("basin")
        Using watcher As New ModalWatcher
            OpenScenario(folder)
            Dim form As frmStrucControl = statecui.My.MyProject.Forms.frmStrucControl
            form.Show()
            ' Checking rights raises the refusal at once, reverts the choice to No and keeps the
            ' daily processing button disabled.
            form.optionWatRtYes.Checked = True
            Assert.Equal("Must add a Direct Diversion Rights (*.ddr) file to the Input File List before selecting this option.", Assert.Single(watcher.Messages))
            Assert.True(form.optionWatRtNo.Checked)
            Assert.False(form.cmdDailyProcessingSwitch.Enabled)
            form.Close()
        End Using

        ' The climate form's effective precipitation methods need the monthly precipitation file.
        folder = CopyScenario("climbasin")
        Using watcher As New ModalWatcher
            OpenScenario(folder, "climbasin.rcu")
            ' The file name is cleared after opening, so the form finds no monthly precipitation
            ' file.
            Dimensions.pptfile = ""
            Dim form As frmClimControl = statecui.My.MyProject.Forms.frmClimControl
            form.Show()
            Assert.False(form.EffPrecOption3.Enabled Or form.EffPrecOption4.Enabled Or form.EffPrecOption5.Enabled)
            ' Choosing method 1 is refused, and the selection goes back to method 0.
            form.EffPrecOption1.Checked = True
            Assert.Equal("Unable to select effective precipitation method 1 until a monthly precipitation file is defined.", Assert.Single(watcher.Messages))
            Assert.True(form.EffPrecOption0.Checked)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NoWaterSupplyGreysRightsGroundWaterAndOutputLevelsAndYearsOutsideTheRecordAreNotSaved()
        Dim folder As String = CopyScenario("basin")
        Dim ccu As String = Path.Combine(folder, "basin.ccu")
        Using watcher As New ModalWatcher
            watcher.Dialogs("frmScenSave") = Sub(f) f.Close()
            OpenScenario(folder)
            Dim form As frmStrucControl = statecui.My.MyProject.Forms.frmStrucControl
            form.Show()

            ' Turning ground water on disables rights; turning water supply off then also clears
            ' ground water and disables both Yes options.
            form.optionGWYes.Checked = True
            Assert.False(form.optionWatRtYes.Enabled)
            Assert.True(form.optionWatRtNo.Checked)
            form.optionWatSupNo.Checked = True
            Assert.True(form.optionGWNo.Checked)
            Assert.False(form.optionGWYes.Enabled Or form.optionWatRtYes.Enabled)
            ' The output level falls back to 1, with levels 2 and 3 and the budget check box
            ' greyed.
            Assert.True(form.Option1.Checked)
            Assert.False(form.Option2.Enabled Or form.Option3.Enabled)
            Assert.False(form.FourWBCheck.Enabled)
            ' This snapshot proves that the refused save writes nothing.
            Dim before As String = File.ReadAllText(ccu)
            form.txtInpEndYr.Text = "2005"
            form.mnuSave_Click(Nothing, EventArgs.Empty)
            Assert.Equal("Analysis period end year must be within the available record years.", Assert.Single(watcher.Messages))
            Assert.Equal(before, File.ReadAllText(ccu))
            Assert.True(form.Visible)
            form.txtInpEndYr.Text = "2001"
            ' With 2001 the save succeeds and adds no message to the one already counted.
            form.mnuSave_Click(Nothing, EventArgs.Empty)
            Assert.Single(watcher.Messages)
        End Using
        Dim recs() As String = Records(ccu)
        ' Record 3 holds the period, with both years right-aligned after a leading space.
        Assert.StartsWith(" 2001  2001 ", recs(3))
        ' Record 7, water supply, is saved as 0, and record 13 as output level 1, as greyed above.
        Assert.StartsWith("0 ", recs(7))
        Assert.StartsWith("1 ", recs(13))
    End Sub

    <Fact>
    Public Sub DailyProcessingOpensFromStructureFormAndItsMethodIsSaved()
        Dim folder As String = CopyDailyScenario()
        Using watcher As New ModalWatcher
            watcher.Dialogs("frmScenSave") = Sub(f) f.Close()
            OpenScenario(folder)
            Assert.Empty(watcher.Messages)
            Dim form As frmStrucControl = statecui.My.MyProject.Forms.frmStrucControl
            form.Show()
            Assert.True(form.optionWatRtYes.Checked)
            ' The daily files supply rights, and with them the daily processing button is enabled.
            Assert.True(form.cmdDailyProcessingSwitch.Enabled)
            ' Daily diversions and monthly administration are listed; daily administration is not.
            watcher.Dialogs("frmDailyProcessing") =
                Sub(f)
                    Dim daily As frmDailyProcessing = CType(f, frmDailyProcessing)
                    Assert.True(daily.Option2.Checked)
                    Assert.False(daily.Option1.Enabled)
                    Assert.True(daily.cmdAdminNo.Enabled And daily.cmdViewDailyDiversions.Enabled)
                    ' Method 3 with administration number 12345.5; OK commits the choice.
                    daily.Option3.Checked = True
                    daily.txtAdminNo.Text = "12345.5"
                    daily.cmdOkay.PerformClick()
                End Sub
            form.cmdDailyProcessingSwitch.PerformClick()
            form.mnuSave_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)

            OpenScenario(folder)
        End Using
        ' iwatsup comes from the copied daily files; only the daily method and the number were
        ' edited.
        Assert.Equal(2, CInt(Dimensions.iwatsup))
        Assert.Equal(3, CInt(Dimensions.idaily))
        ' The number is read back written with five decimals.
        Assert.Equal("12345.50000", Dimensions.iwrad)
    End Sub

    <Fact>
    Public Sub AdministrationNumberEditIsSavedAndReadBack()
        ' Structure form > daily processing > administration numbers, each shown modally over the
        ' one before, as a user reaches them; each modal form's own dialogs take another watcher.
        Dim folder As String = CopyDailyScenario()
        Dim admin As frmAdminNo = Nothing
        Using watcher As New ModalWatcher
            OpenScenario(folder)
            statecui.My.MyProject.Forms.frmStrucControl.Show()
            watcher.Dialogs("frmDailyProcessing") =
                Sub(daily)
                    ' Each modal level gets its own watcher, because the enclosing one is busy
                    ' inside its handler.
                    Using adminWatcher As New ModalWatcher
                        adminWatcher.Dialogs("frmAdminNo") =
                            Sub(f)
                                admin = CType(f, frmAdminNo)
                                Assert.Equal("Monthly Administration Data:", admin.Label1.Text)
                                ' Column 3 of the first row holds 12345 before the edit.
                                Assert.Equal(12345.0, CDbl(admin.dgv1.Item(3, 0).Value))
                                ' The value is set directly on the cell, without the editing
                                ' control that EditCell uses elsewhere.
                                admin.dgv1.Item(3, 0).Value = 777.5
                                Using saveWatcher As New ModalWatcher
                                    saveWatcher.Dialogs("frmScenSave") = Sub(d) d.Close()
                                    admin.mnuSave_Click(Nothing, EventArgs.Empty)
                                    Assert.Empty(saveWatcher.Messages)
                                End Using
                            End Sub
                        CType(daily, frmDailyProcessing).cmdAdminNo.PerformClick()
                    End Using
                End Sub
            statecui.My.MyProject.Forms.frmStrucControl.cmdDailyProcessingSwitch.PerformClick()
            ' The handler ran, and the administration form's save closed it.
            Assert.NotNull(admin)
            Assert.False(admin.Visible)
            ' The save also closes the forms below it; under Mono the structure form, disabled
            ' beneath the dialogs, stays open.
            statecui.My.MyProject.Forms.frmStrucControl.Close()

            OpenScenario(folder)
            Assert.Empty(watcher.Messages)
        End Using
        ' MonthlyData(1, 3) holds the edited 777.5, while (1, 4) keeps the untouched 12345.
        Assert.Equal(777.5, Val(Dimensions.MonthlyData(1, 3)))
        Assert.Equal(12345.0, Val(Dimensions.MonthlyData(1, 4)))
    End Sub

    <Fact>
    Public Sub DailyDiversionEditIsSavedAndReadBack()
        Dim folder As String = CopyDailyScenario()
        Using watcher As New ModalWatcher
            OpenScenario(folder)
            Dim ddd As frmDDD2 = statecui.My.MyProject.Forms.frmDDD2
            ddd.Show()
            ' The daily diversion list holds one structure, 0100501.
            Assert.Equal("0100501", Assert.Single(ddd.ListBox1.Items.Cast(Of Object)).ToString())
            ' April 1 (row 3, column 2) from 5 to 7.5 cfs; the month's total follows.
            ddd.dgv_daily_values.Item(2, 3).Value = 7.5F
            ' The month's total is April's daily sum scaled by 1.9835: (7.5 + 29×5) × 1.9835 ≈
            ' 302.48, compared to two decimals.
            Assert.Equal((7.5 + 29 * 5) * 1.9835, CDbl(ddd.dgv_daily_values.Item(33, 3).Value), 2)
            ddd.mnuSave_Click(Nothing, EventArgs.Empty)
            ddd.Close()
            Assert.Empty(watcher.Messages)
        End Using
        ' Single also fails the test if the April record is missing or duplicated.
        Dim april As String = File.ReadAllLines(Path.Combine(folder, "basin.ddy")).Single(Function(l) l.StartsWith("2001   4 0100501"))
        ' Substring is zero-based, so index 21 is column 22, day 1, now 7.50; day 2 keeps 5.00.
        Assert.Equal("    7.50", april.Substring(21, 8))
        Assert.Equal("    5.00", april.Substring(29, 8))
    End Sub

    <Fact>
    Public Sub DailyMethodScenarioOffersItsPenmanCropsForSubirrigation()
        ' A daily (ASCE Penman-Monteith, ioption 5) scenario takes its crops from the KPM file.
        Dim folder As String = CopyScenario("basin")
        Dim ccu As String = Path.Combine(folder, "basin.ccu")
        ' flag1 becomes 5 and rn_xco 0, each replacement relying on the sample's exact spacing.
        File.WriteAllText(ccu, File.ReadAllText(ccu).Replace("1                      - flag1", "5                      - flag1").Replace("1                      - rn_xco", "0                      - rn_xco"))
        File.AppendAllText(Path.Combine(folder, "basin.rcu"), "Penman_CropCoefficient = basin.kpm" & vbLf)
        ' The file holds a title, a count of 1, the one crop CORN_GRAIN.ASCE and 22 numbered
        ' lines, each with 0.5.
        Dim kpm As String = "Crop Coefficient Curves" & vbLf & "1" & vbLf & "1 CORN_GRAIN.ASCE" & vbLf
        For i As Integer = 1 To 22
            kpm &= i & " 0.5" & vbLf
        Next
        File.WriteAllText(Path.Combine(folder, "basin.kpm"), kpm)
        Using watcher As New ModalWatcher
            watcher.Dialogs("frmScenSave") = Sub(f) f.Close()
            OpenScenario(folder)
            Dim form As frmStrucControl = statecui.My.MyProject.Forms.frmStrucControl
            form.Show()
            ' Method 5 is enabled for this daily scenario, whereas the monthly sample greys it.
            Assert.True(form.EffPrecOption5.Enabled)
            form.SubIrrCheckBox.Checked = True
            form.Combo1.SelectedItem = "corn_grain"
            form.mnuSave_Click(Nothing, EventArgs.Empty)
            Assert.Empty(watcher.Messages)
        End Using
        Dim recs() As String = Records(ccu)
        ' Record 14 turns subirrigation on, and record 15 names the ASCE crop, where the monthly
        ' sample saved CORN_GRAIN.TR21.
        Assert.StartsWith("1 ", recs(14))
        Assert.Equal("CORN_GRAIN.ASCE", recs(15))
    End Sub

End Class
