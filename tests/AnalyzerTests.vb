Imports System.ComponentModel
Imports Microsoft.Win32
Imports BPA.Types
Imports BPA.Types.ENUMS
Imports BPAnalyzer

''' <summary>
''' Drives the rule builder's save path and the analyzer form against a registry key and an INI file
''' that each test instance makes for itself. The constructor creates the key under HKCU with a
''' DWORD Level of 1 and writes the INI with Mode=Off. Dispose deletes that key. Tests save rules to
''' a file, load it through the analyzer's private loader, and wait for the checks to finish. They
''' then read row images, status text, detail pages and message box titles. EveryRuleType gives the
''' fixed rule order that the row-index assertions depend on.
''' </summary>
Public Class AnalyzerTests
    Implements IDisposable

    ''' <summary>
    ''' The GUID suffix gives each instance its own key, so values written by one test are not seen
    ''' by another.
    ''' </summary>
    Private ReadOnly keypath As String = "Software\BPATests\" & Guid.NewGuid.ToString("N")
    ''' <summary>
    ''' GetTempFileName creates an empty file and returns its path, and the constructor then fills
    ''' it.
    ''' </summary>
    Private ReadOnly ini As String = Path.GetTempFileName

    Public Sub New()
        ' Level 1 makes the Dword rule, which expects "1", pass. Name and Dir are never written,
        ' so the String and Expandable String rules find nothing and fail.
        Registry.CurrentUser.CreateSubKey(keypath).SetValue("Level", 1, RegistryValueKind.DWord)
        ' The INI rule asks for section "general" and key "mode" with the value "On". Here it
        ' finds Off, so it fails and can be fixed.
        File.WriteAllText(ini, "[General]" & vbLf & "Mode=Off" & vbLf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' False means no exception is thrown when the key is already gone.
        Registry.CurrentUser.DeleteSubKeyTree(keypath, False)
    End Sub

    ''' <summary>
    ''' One rule of every type: the first passes, the File rule, the missing service and the task in
    ''' a missing folder can't be fixed, the rest fail and can be fixed.
    ''' </summary>
    Private Function EveryRuleType() As BPARule()
        ' The random name makes it a service with no key, which is why it can't be fixed.
        Dim service As BPARule = NewRule(BPARuleType.Service, "Service missing", item:="bpatest" & Guid.NewGuid.ToString("N"))
        service.ServiceStartMode = ServiceStartup.AutoDelay
        service.ServiceStatus = ServiceStatus.stopped
        Dim inirule As BPARule = NewRule(BPARuleType.INISetting, "INI differs", ini, "mode", "On")
        inirule.iniSection = "general"
        ' The random folder name means the task's folder can't be found.
        Dim task As BPARule = NewRule(BPARuleType.ScheduledTask, "Task folder missing", "\NoSuchFolder" & Guid.NewGuid.ToString("N"), "Backup")
        task.ScheduledTaskState = True
        ' Rows come out in this order: 0 Dword, 1 String, 2 Expandable String, 3 File, 4 Service,
        ' 5 INI, 6 Task.
        Return {NewRule(BPARuleType.RegistryDword, "Dword holds", "HKCU\" & keypath, "Level", "1"),
                NewRule(BPARuleType.RegistryString, "String missing", "HKCU\" & keypath, "Name", "demo"),
                NewRule(BPARuleType.RegistryExpandableString, "Expand missing", "HKCU\" & keypath, "Dir", "%HOME%"),
                NewRule(BPARuleType.File, "File", "/tmp"), service, inirule, task}
    End Function

    Private Sub LoadRules(ByVal analyzer As frmAnalyzerMain, ByVal file As String)
        analyzer.Show()
        ' Loading starts checks that finish later, so the call runs inside WaitForChecks before
        ' anything is asserted.
        WaitForChecks(analyzer, Sub() CallPrivate(analyzer, "LoadBPAfile", file))
    End Sub

    <Fact>
    Public Sub RuleSetSavedByTheBuilderLoadsWithEveryValueAndEachRuleShowsItsStatus()
        Dim rules As BPARule() = EveryRuleType()
        Dim file As String = Path.GetTempFileName
        Using builder As New BpaRuleBuilder.frmMain
            builder.GlobalBPAList.RuleSet.AddRange(rules)
            builder.SFD.FileName = file
            ' The FileOk handler is called directly, so no dialog opens. It gives UUIDs to rules
            ' that lack one and clears extendeddetails and ActualValue on these same rule objects,
            ' which the comparison below relies on.
            CallPrivate(builder, "SFD_FileOk", builder.SFD, New CancelEventArgs)
        End Using
        Using analyzer As New frmAnalyzerMain
            LoadRules(analyzer, file)
            Assert.Equal(rules.Select(AddressOf Describe), analyzer.bparuleset.RuleSet.Select(AddressOf Describe))
            ' Image 0 is passed, 1 is unfixable and 2 is failed. Row 0 passes, rows 1, 2 and 5
            ' fail, and File, Service and Task are unfixable.
            Assert.Equal({0, 2, 2, 1, 1, 2, 1}, RowImages(analyzer.lvRules))
            ' The total of 4 counts only passed and failed rows (1 + 3). The three unfixable rows
            ' are left out.
            Assert.Equal("Total Items: (4) - Items Passed: (1) - Items Failed: (3)", analyzer.TSStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LoadReportsAMissingFileAndAFileThatIsNotARuleSet()
        ' The INI file is overwritten with XML that holds no rule set, so it serves as the bad
        ' input.
        File.WriteAllText(ini, "<notarules/>")
        Using analyzer As New frmAnalyzerMain
            analyzer.Show()
            ' A missing file and a file that is not a rule set are reported under different
            ' titles.
            Assert.Equal({"BPAAnalyzer"}, MessageBoxTitles(Sub() CallPrivate(analyzer, "LoadBPAfile", ini & ".missing")))
            Assert.Equal({"BPA Analyzer"}, MessageBoxTitles(Sub() CallPrivate(analyzer, "LoadBPAfile", ini)))
            Assert.Empty(analyzer.lvRules.Items)
            ' A second file while the first is still being checked is refused; the check goes on.
            Dim rules As String = SaveRuleSet(EveryRuleType())
            WaitForChecks(analyzer, Sub() Assert.Equal({"BPA Analyzer"}, MessageBoxTitles(Sub()
                                                                                              CallPrivate(analyzer, "LoadBPAfile", rules)
                                                                                              CallPrivate(analyzer, "LoadBPAfile", rules)
                                                                                          End Sub)))
            ' All seven rows from the first load remain after the second load is refused.
            Assert.Equal(7, analyzer.lvRules.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingARowShowsTheRuleItsPageAndForAFailedRuleWhatWasFound()
        Using analyzer As New frmAnalyzerMain
            LoadRules(analyzer, SaveRuleSet(EveryRuleType()))
            analyzer.lvRules.Items(5).Selected = True
            Assert.Same(analyzer.tpIni, analyzer.tcDetails.SelectedTab)
            Assert.Equal("Off", analyzer.teoobActualValue.Text)
            Assert.Equal("The INI value is not the expected value", analyzer.TeoobExtendedDetails.Text)
            Assert.Contains("<iniSection>general</iniSection>", analyzer.teDetails.Text)
            analyzer.lvRules.Items(4).Selected = True
            Assert.Same(analyzer.tpService, analyzer.tcDetails.SelectedTab)
            Assert.Equal("Automatic (Delayed)", analyzer.CBEServiceStartup.Text)
            Assert.Equal("stopped", analyzer.CBEServiceStatus.Text)
            analyzer.lvRules.Items(2).Selected = True
            Assert.Same(analyzer.tpRegistry, analyzer.tcDetails.SelectedTab)
            Assert.Equal("Expandable String", analyzer.cbREGType.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ApplyFixesTheCheckedRowsReportsEachFailureAndRefreshes()
        Using analyzer As New frmAnalyzerMain
            Dim rules As BPARule() = EveryRuleType()
            ' Row 0 now fails, and its fix can't succeed.
            rules(0).ExpectedValue = "one"
            LoadRules(analyzer, SaveRuleSet(rules))
            analyzer.SelectFailedToolStripMenuItem.PerformClick()
            analyzer.SelectNoneToolStripMenuItem.PerformClick()
            Assert.Empty(analyzer.lvRules.CheckedItems)
            analyzer.SelectFailedToolStripMenuItem.PerformClick()
            ' Row 0 now joins the failed rows 1, 2 and 5.
            Assert.Equal({0, 1, 2, 5}, analyzer.lvRules.CheckedIndices.Cast(Of Integer))
            ' Checking a row that can't be fixed is turned back (Mono's ListView then ignores the
            ' answer, so the ItemCheck decision is read directly).
            Dim check As New ItemCheckEventArgs(6, CheckState.Checked, CheckState.Unchecked)
            ' Row 6 is the task rule in a missing folder.
            CallPrivate(analyzer.lvRules, "OnItemCheck", check)
            Assert.Equal(CheckState.Unchecked, check.NewValue)
            Dim titles As List(Of String) = Nothing
            WaitForChecks(analyzer, Sub() titles = MessageBoxTitles(AddressOf analyzer.tsmiApply.PerformClick))
            ' A DWORD can't hold "one", so that fix fails and is reported.
            Assert.Equal({"BP Analyzer"}, titles)
            ' Rows 1, 2 and 5 were fixed and now pass. Row 0 stays failed because its fix was
            ' refused.
            Assert.Equal({2, 0, 0, 1, 1, 0, 1}, RowImages(analyzer.lvRules))
        End Using
    End Sub

    <Fact>
    Public Sub AutofixAppliesEveryFixableRuleAfterTheCheck()
        Dim rules As BPARule() = EveryRuleType()
        Using analyzer As New frmAnalyzerMain
            analyzer.autofix = True
            analyzer.Show()
            ' Only the passing Dword rule and the fixable INI rule are loaded.
            WaitForChecks(analyzer, Sub() CallPrivate(analyzer, "LoadBPAfile", SaveRuleSet(rules(0), rules(5))), 2)
            Assert.Equal({0, 0}, RowImages(analyzer.lvRules))
            ' The fix rewrites the key with the rule's own spelling, mode, and keeps the section
            ' header as it was.
            Assert.Equal({"[General]", "mode=On"}, File.ReadAllLines(ini))
        End Using
    End Sub

    <Fact>
    Public Sub ViewShowsOnlyTheRowsOfItsKindAndRefreshChecksAgain()
        Using analyzer As New frmAnalyzerMain
            LoadRules(analyzer, SaveRuleSet(EveryRuleType()))
            analyzer.ShowOnlyFailedToolStripMenuItem.PerformClick()
            Assert.Equal({2, 2, 2}, RowImages(analyzer.lvRules))
            analyzer.ShowNotApplicableUnfixableToolStripMenuItem.PerformClick()
            Assert.Equal({1, 1, 1}, RowImages(analyzer.lvRules))
            analyzer.ShowALlToolStripMenuItem.PerformClick()
            Assert.Equal(7, analyzer.lvRules.Items.Count)
            ' With Mode=On on disk, only row 5 should change, from 2 to 0, after the refresh.
            File.WriteAllText(ini, "[General]" & vbLf & "Mode=On" & vbLf)
            WaitForChecks(analyzer, AddressOf analyzer.RefreshAllToolStripMenuItem.PerformClick)
            Assert.Equal({0, 2, 2, 1, 1, 0, 1}, RowImages(analyzer.lvRules))
            analyzer.ExitToolStripMenuItem.PerformClick()
            Assert.True(analyzer.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnClickSortsTheRowsByThatColumnAndASecondClickReversesThem()
        ' The same clicks are run on both forms' lists, so the two must sort alike.
        Using analyzer As New frmAnalyzerMain, builder As New BpaRuleBuilder.frmMain
            analyzer.Show()
            builder.Show()
            For Each list As ListView In {analyzer.lvRules, builder.lvRules}
                For Each type As String In {"b", "c", "a"}
                    list.Items.Add(New ListViewItem({"name " & type, type}))
                Next
                ' The first click on column 1 sorts ascending by the type text. The second click
                ' on the same column reverses the order.
                CallPrivate(list, "OnColumnClick", New ColumnClickEventArgs(1))
                Assert.Equal({"a", "b", "c"}, list.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(1).Text))
                CallPrivate(list, "OnColumnClick", New ColumnClickEventArgs(1))
                Assert.Equal({"c", "b", "a"}, list.Items.Cast(Of ListViewItem).Select(Function(row) row.SubItems(1).Text))
            Next
        End Using
    End Sub
End Class
