' Runs a set of best-practice rules from an XML rule file against the local system and shows each
' rule's outcome in a list, with a detail pane and the option to fix failed rules. A file chosen
' in the open dialog or passed on the command line is deserialized by LoadBPAfile, which starts
' the background worker. The worker checks each rule, and AddLVItem hands every result to the UI
' thread. RunWorkerCompleted then tallies the results, sets the menus and can trigger the fixes.
' Across the form, a row's ImageIndex records its state: 0 passed, 1 failed and unfixable, 2
' failed and fixable, and the filters, selection, checking and fixing all read that value.
Imports System.ComponentModel
Imports BPA.Types.ENUMS
Imports BPA.Utils
Imports BPA.Types
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Public Class frmAnalyzerMain
    ''' <summary>
    ''' Set by the -a switch and read once in RunWorkerCompleted, which then clears it, so only the
    ''' first run after start-up checks and applies the fixable failures.
    ''' </summary>
    Public autofix As Boolean = False
    ''' <summary>
    ''' Replaced only when a file deserializes without error; the background worker reads its
    ''' RuleSet, so a failed load leaves the previous rules in place.
    ''' </summary>
    Public bparuleset As BPARuleSet
    Public hasloaded = False
    ''' <summary>
    ''' Reads switches that start with "-" or "/", with an optional value after "=". For example
    ''' "/file=C:\r.xml" becomes argument "-file" and value "C:\r.xml", and "-a" turns on autofix.
    ''' The load runs asynchronously and its completion event cannot run until this loop returns, so
    ''' autofix still applies even when "-a" comes after the file.
    ''' </summary>
    Private Sub processcommandline()
        If My.Application.CommandLineArgs.Count > 0 Then
            For Each arg In My.Application.CommandLineArgs
                If arg.ToLower.StartsWith("-") Or arg.ToLower.StartsWith("/") Then
                    Dim args() As String
                    Dim argument As String = ""
                    Dim value As String = ""
                    ' Only the text between the first and second "=" is taken as the value.
                    args = arg.Split("="c)
                    argument = args(0)
                    If args.Count > 1 Then
                        value = args(1)
                    End If
                    If argument.StartsWith("/") Then
                        argument = argument.Remove(0, 1)
                        argument = "-" & argument
                    End If
                    Select Case True
                        ' Any argument beginning with "-f" matches here, "-file" included, and a
                        ' switch with an empty value is ignored.
                        Case argument.ToLower.StartsWith("-f"), argument.ToLower.StartsWith("-file")
                            If value.Length <> 0 Then
                                LoadBPAfile(value)
                            End If
                        Case argument.ToLower.StartsWith("-a")
                            autofix = True
                    End Select
                End If
            Next
        End If
    End Sub
    Private Sub frmAnalyzerMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\bparulebuilder.exe") = False Then
            Me.OpenRuleBuilderToolStripMenuItem.Enabled = False
        End If
        ' A fixed tab size with a height of 1 and flat buttons leaves the tab headers almost
        ' invisible, so the detail pages are switched only by code in
        ' lvRules_ItemSelectionChanged.
        Me.tcDetails.Appearance = TabAppearance.FlatButtons
        Me.tcDetails.ItemSize = New Size(0, 1)
        Me.tcDetails.SizeMode = TabSizeMode.Fixed
        Me.tcDetails.SelectedTab = tpDetails
        ' Runs last, so a file named on the command line is loaded only after the menu and tab
        ' setup above.
        processcommandline()
    End Sub
    ''' <summary>
    ''' Keeps every row from the latest run, whatever the list currently shows, so the Show filters
    ''' can rebuild lvRules from it.
    ''' </summary>
    Public globallvilist As New List(Of ListViewItem)
    Public Delegate Sub DelegateAddLVItem(ByVal result As Boolean, ByVal bparule As BPARule, ByVal lvi As ListViewItem)
    ''' <summary>
    ''' Called from the worker thread; Invoke is synchronous, so the worker waits until the row has
    ''' been added on the UI thread. A pass gets image 0, and a failure gets image 1 or 2 depending
    ''' on the rule's canbefixed flag.
    ''' </summary>
    Public Sub AddLVItem(ByVal result As Boolean, ByVal bparule As BPARule, ByVal lvi As ListViewItem)
        If Me.InvokeRequired Then
            Dim d As New DelegateAddLVItem(AddressOf AddLVItem)
            Me.Invoke(d, New Object() {result, bparule, lvi})
        Else
            If result = True Then
                lvi.ImageIndex = 0
            Else
                If Not bparule.canbefixed Then
                    lvi.ImageIndex = 1
                Else
                    lvi.ImageIndex = 2
                End If
            End If

            Me.lvRules.Items.Add(lvi)
            globallvilist.Add(lvi)
        End If
    End Sub
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        OFD.ShowDialog()
    End Sub
    Private Sub frmAnalyzerMain_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Me.lvRules.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        Me.lvRules.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub
    ''' <summary>
    ''' This event also fires when an item is deselected, so with nothing selected it returns at
    ''' once. Otherwise it fills the pane from the first selected rule: the description, the rule
    ''' serialized as XML, an out-of-bounds panel for any non-passing row, and the tab page that
    ''' matches the rule type.
    ''' </summary>
    Private Sub lvRules_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvRules.ItemSelectionChanged
        If Me.lvRules.SelectedItems.Count <= 0 Then
            Exit Sub
        End If

        Dim item As BPARule = CType(Me.lvRules.SelectedItems(0).Tag, BPARule)

        ' Image 1 marks a failure that cannot be fixed, which is the only case that shows the
        ' warning text.
        If Me.lvRules.SelectedItems.Item(0).ImageIndex = 1 Then
            lcWarningText.Visible = True
        Else
            lcWarningText.Visible = False
        End If

        TeDescription.Text = item.Description

        Using SR = New StringWriter
            Dim serializer As New XmlSerializer(GetType(BPARule))
            serializer.Serialize(SR, item)
            teDetails.Text = SR.ToString
        End Using

        ' Both failure states show the actual value and extended details, and the panel picture
        ' reuses the row's own status image.
        If Not Me.lvRules.SelectedItems.Item(0).ImageIndex = 0 Then
            GCoutofbounds.Visible = True
            teoobActualValue.Text = ""
            TeoobExtendedDetails.Text = ""

            TeoobExtendedDetails.Text = item.extendeddetails
            teoobActualValue.Text = item.ActualValue
            pbOOB.BackgroundImage = Me.ImageList.Images.Item(lvRules.SelectedItems.Item(0).ImageIndex)
        Else
            GCoutofbounds.Visible = False
            teoobActualValue.Text = ""
            TeoobExtendedDetails.Text = ""
            pbOOB.BackgroundImage = Nothing
        End If

        Select Case item.type
            Case BPARuleType.Service
                tcDetails.SelectedTab = tpService
                teSVCItemName.Text = item.Name
                teServiceValueName.Text = item.ItemName
                ' The combo indices follow the combo's item order, which is not the enum order:
                ' Auto 0, AutoDelay 1, Manual 2, Disabled 3.
                Select Case item.ServiceStartMode
                    Case ServiceStartup.Auto
                        CBEServiceStartup.SelectedIndex = 0
                    Case ServiceStartup.AutoDelay
                        CBEServiceStartup.SelectedIndex = 1
                    Case ServiceStartup.Disabled
                        CBEServiceStartup.SelectedIndex = 3
                    Case ServiceStartup.Manual
                        CBEServiceStartup.SelectedIndex = 2
                End Select
                Select Case item.ServiceStatus
                    Case ServiceStatus.running
                        CBEServiceStatus.SelectedIndex = 0
                    Case ServiceStatus.stopped
                        CBEServiceStatus.SelectedIndex = 1
                End Select
            Case BPARuleType.RegistryDword, BPARuleType.RegistryString, BPARuleType.RegistryExpandableString
                tcDetails.SelectedTab = tpRegistry
                teRegItemName.Text = item.Name
                teREGPath.Text = item.Path
                Select Case item.type
                    Case BPARuleType.RegistryDword
                        ' Combo order here is String 0, Expandable String 1, Dword 2.
                        cbREGType.SelectedIndex = 2
                    Case BPARuleType.RegistryString
                        cbREGType.SelectedIndex = 0
                    Case BPARuleType.RegistryExpandableString
                        cbREGType.SelectedIndex = 1
                End Select
                teREGValueName.Text = item.ItemName
                teRegExpectedValue.Text = item.ExpectedValue
            Case BPARuleType.ScheduledTask
                tcDetails.SelectedTab = tpTask
                teTaskItemName.Text = item.Name
                teTaskPath.Text = item.Path
                tetaskValueName.Text = item.ItemName
                cbTaskEnabled.Checked = item.ScheduledTaskState
            Case BPARuleType.INISetting
                tcDetails.SelectedTab = tpIni
                teiniName.Text = item.Name
                teiniPath.Text = item.Path
                teINISection.Text = item.iniSection
                teiniValueName.Text = item.ItemName
                teiniExpectedValue.Text = item.ExpectedValue
            Case Else
                tcDetails.SelectedTab = tpDetails
        End Select

        Me.lvRules.Focus()
    End Sub
    ''' <summary>
    ''' Builds one row per rule and runs the check that matches the rule type. The third column
    ''' shows the expected value or state, and the row is passed to AddLVItem. A rule type that
    ''' matches no case stays at False, so it shows as a failure.
    ''' </summary>
    Private Sub bgProcess_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgProcess.DoWork
        ' The list is cleared here rather than by the callers, which clear only lvRules before
        ' starting the worker.
        Me.globallvilist.Clear()
        For Each item In Me.bparuleset.RuleSet
            ' Cleared before every check, so details from an earlier run never appear next to a
            ' new result.
            item.extendeddetails = ""
            Dim lvi As New ListViewItem
            lvi.Text = item.Name
            lvi.Tag = item
            lvi.SubItems.Add(item.type.ToString)
            Dim result As Boolean = False
            Try
                Select Case item.type
                    Case BPARuleType.INISetting
                        lvi.SubItems.Add(item.ExpectedValue)
                        result = INI.GetINIValue(item)
                    Case BPARuleType.RegistryDword, BPARuleType.RegistryString, BPARuleType.RegistryExpandableString
                        lvi.SubItems.Add(item.ExpectedValue)
                        result = Reg.GetRegvalue(item)
                    Case BPARuleType.Service
                        lvi.SubItems.Add(item.ServiceStartMode.ToString & " - " & item.ServiceStatus.ToString)
                        result = ServiceChecks.GetServiceStatus(item)
                    Case BPARuleType.ScheduledTask
                        lvi.SubItems.Add(item.ScheduledTaskState)
                        result = TaskChecks.GetTaskStatus(item)
                End Select
            Catch ex As Exception
                item.extendeddetails = "Exception checking bpa details: " & ex.Message
                result = False
            End Try

            AddLVItem(result, item, lvi)
        Next
    End Sub
    Private Delegate Sub DelegateUpdateCounts(ByVal entry As String)
    ''' <summary>
    ''' Marshals the status text to the UI thread in the same way as AddLVItem.
    ''' </summary>
    Private Sub UpdateCounts(ByVal entry As String)
        If Me.InvokeRequired Then
            Dim D As New DelegateUpdateCounts(AddressOf UpdateCounts)
            Me.Invoke(D, New Object() {entry})
        Else
            Me.TSStatus.Text = entry
        End If

    End Sub
    ''' <summary>
    ''' Tallies the rows by image index. For example, 5 passes, 2 unfixable and 3 fixable give the
    ''' fail icon and "Total Items: (8)", because unfixable rows are left out of the total. The
    ''' status icon shows the worst state present.
    ''' </summary>
    Private Sub bgProcess_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgProcess.RunWorkerCompleted
        Dim Pass As Integer = 0
        Dim NotApplicable As Integer = 0
        Dim Fail As Integer = 0

        For Each entry As ListViewItem In Me.lvRules.Items
            If entry.ImageIndex = 0 Then
                Pass += 1
            ElseIf entry.ImageIndex = 1 Then
                NotApplicable += 1
            ElseIf entry.ImageIndex = 2 Then
                Fail += 1
                ' Checking a row with image 2 passes lvRules_ItemCheck and raises ItemChecked,
                ' which enables tsmiApply before the autofix step below.
                If autofix Then entry.Checked = True
            End If
        Next
        If Fail > 0 Then
            tssicon.Image = ImageList.Images.Item(2)
        ElseIf NotApplicable > 0 Then
            tssicon.Image = ImageList.Images.Item(1)
        Else
            tssicon.Image = ImageList.Images.Item(0)
        End If
        UpdateCounts("Total Items: (" & Pass + Fail & ") - Items Passed: (" & Pass & ") - Items Failed: (" & Fail & ")")
        Me.lvRules.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        Me.lvRules.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        pbMarquee.Visible = False
        lvRules.Enabled = True

        If Fail > 0 Then
            SelectFailedToolStripMenuItem.Enabled = True
            ShowOnlyFailedToolStripMenuItem.Enabled = True
        Else
            SelectFailedToolStripMenuItem.Enabled = False
            ShowOnlyFailedToolStripMenuItem.Enabled = False
        End If

        If NotApplicable > 0 Then
            ShowNotApplicableUnfixableToolStripMenuItem.Enabled = True
        Else
            ShowNotApplicableUnfixableToolStripMenuItem.Enabled = False
        End If

        ' The Select menu stays enabled while either of its entries can act.
        If (SelectFailedToolStripMenuItem.Enabled = False) And (SelectNoneToolStripMenuItem.Enabled = False) Then
            SelectToolStripMenuItem.Enabled = False
        Else
            SelectToolStripMenuItem.Enabled = True
        End If

        If autofix Then
            ' PerformClick on a disabled item does nothing, so the check keeps autofix from
            ' depending on that. Clearing autofix afterwards stops the refresh that FixItems
            ' starts from fixing again.
            If tsmiApply.Enabled Then
                tsmiApply.PerformClick()
            End If
            autofix = False
        End If
    End Sub
    Private Sub SelectFailedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectFailedToolStripMenuItem.Click
        ' Unchecks everything first, so only the fixable failures end up checked.
        SelectNoneToolStripMenuItem.PerformClick()

        For Each item As ListViewItem In lvRules.Items
            If item.ImageIndex = 2 Then
                item.Checked = True
            End If
        Next
    End Sub
    Private Sub SelectNoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectNoneToolStripMenuItem.Click
        For Each item As ListViewItem In lvRules.Items
            item.Checked = False
        Next
    End Sub
    ''' <summary>
    ''' Deserializes the file into bparuleset, then clears the list and starts a new check with the
    ''' list disabled until RunWorkerCompleted. On a missing or unreadable file a message is shown
    ''' and neither the rules nor the list change.
    ''' </summary>
    Private Sub LoadBPAfile(ByVal filepath As String)
        Dim loaded As Boolean = False
        ' RunWorkerAsync throws while the worker is still running, so no file is loaded during a
        ' check; the running check keeps its rule set.
        If Me.bgProcess.IsBusy Then
            Dialogs.RaiseMsgBox("BPA Analyzer", "A check is still running; load the file again when it has finished", 1, False, Nothing)
            Exit Sub
        End If
        If Not File.Exists(filepath) Then
            Dialogs.RaiseMsgBox("BPAAnalyzer", "A file name was passed via the command line, but the file was not found", 2, False, Nothing)
        Else
            Try
                Dim serialiser As XmlSerializer
                serialiser = New XmlSerializer(GetType(BPARuleSet))
                Using SR = New StreamReader(filepath)
                    ' DTDs are skipped, and with no resolver no external resources are fetched
                    ' while the file is read.
                    Dim settings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Ignore, .XmlResolver = Nothing}
                    Using XR = XmlReader.Create(SR, settings)
                        bparuleset = DirectCast(serialiser.Deserialize(XR), BPARuleSet)
                    End Using
                    SR.Close()
                End Using
                loaded = True
            Catch ex As Exception
                Dialogs.RaiseMsgBox("BPA Analyzer", "the file could not be loaded: " & ex.Message, 1, False, Nothing)
            End Try
        End If
        If loaded Then
            Me.lvRules.Items.Clear()

            pbMarquee.Visible = True
            bgProcess.RunWorkerAsync()
            lvRules.Enabled = False
            SelectToolStripMenuItem.Enabled = True
            ViewToolStripMenuItem.Enabled = True
        End If
    End Sub
    Private Sub OFD_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OFD.FileOk
        LoadBPAfile(OFD.FileName)
    End Sub
    ''' <summary>
    ''' Tries a fix for each checked row that did not pass, calling the Set method for its rule
    ''' type. Each failure gets its own message with the rule's extended details. If at least one
    ''' fix succeeds, every check is rerun to show the new state.
    ''' </summary>
    Private Sub FixItems()
        Dim fixresult As Boolean = False
        Dim itemresult As Boolean = False
        ' Only the rows currently shown are visited, so a Show filter limits which checked rows
        ' are fixed.
        For Each i As ListViewItem In lvRules.Items
            If (i.Checked) AndAlso (i.ImageIndex <> 0) Then
                Dim b As BPARule = CType(i.Tag, BPARule)
                Select Case b.type
                    Case BPARuleType.RegistryDword, BPARuleType.RegistryString, BPARuleType.RegistryExpandableString
                        itemresult = Reg.SetRegValue(b)
                        If Not itemresult Then
                            Dialogs.RaiseMsgBox("BP Analyzer", "Failed to set: " & b.Name & " - " & b.extendeddetails, 2, False, Nothing)
                        Else
                            If Not fixresult Then fixresult = True
                        End If
                    Case BPARuleType.ScheduledTask
                        itemresult = TaskChecks.SetTaskStatus(b)
                        If Not itemresult Then
                            Dialogs.RaiseMsgBox("BP Analyzer", "Failed to set: " & b.Name & " - " & b.extendeddetails, 2, False, Nothing)
                        Else
                            If Not fixresult Then fixresult = True
                        End If
                    Case BPARuleType.Service
                        itemresult = ServiceChecks.SetServiceStatus(b)
                        If Not itemresult Then
                            Dialogs.RaiseMsgBox("BP Analyzer", "Failed to set: " & b.Name & " - " & b.extendeddetails, 2, False, Nothing)
                        Else
                            If Not fixresult Then fixresult = True
                        End If
                    Case BPARuleType.INISetting
                        itemresult = INI.SetINIvalue(b)
                        If Not itemresult Then
                            Dialogs.RaiseMsgBox("BP Analyzer", "Failed to set: " & b.Name & " - " & b.extendeddetails, 2, False, Nothing)
                        Else
                            If Not fixresult Then fixresult = True
                        End If
                End Select
            End If
        Next
        If fixresult Then
            RefreshAllToolStripMenuItem.PerformClick()
        End If
    End Sub
    Private Sub RefreshAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshAllToolStripMenuItem.Click
        ' RunWorkerAsync throws while the worker is running, so a refresh during a run is ignored.
        If Me.bgProcess.IsBusy Then Exit Sub
        pbMarquee.Visible = True
        Me.lvRules.Items.Clear()
        bgProcess.RunWorkerAsync()
    End Sub
    Private Sub AscendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lvRules.Sorting = SortOrder.Ascending
        lvRules.Sort()
    End Sub
    Private Sub DescendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lvRules.Sorting = SortOrder.Descending
        lvRules.Sort()
    End Sub
    ''' <summary>
    ''' Rebuilds the view from globallvilist, keeping only the fixable failures (image 2).
    ''' </summary>
    Private Sub ShowOnlyFailedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOnlyFailedToolStripMenuItem.Click
        Me.lvRules.Items.Clear()
        For Each entry In globallvilist
            If entry.ImageIndex = 2 Then
                lvRules.Items.Add(entry)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Apply is enabled as soon as one checked row is not a pass, and both Apply and Select None
    ''' are disabled when nothing is checked.
    ''' </summary>
    Private Sub lvRules_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvRules.ItemChecked
        If Not lvRules.CheckedItems.Count > 0 Then
            SelectNoneToolStripMenuItem.Enabled = False
            tsmiApply.Enabled = False
        Else
            SelectNoneToolStripMenuItem.Enabled = True
            For Each item As ListViewItem In lvRules.CheckedItems
                If item.ImageIndex <> 0 Then
                    tsmiApply.Enabled = True
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Every change of check state passes through here, so only fixable failures (image 2) can ever
    ''' be checked, both by the user and by code such as Select Failed or autofix.
    ''' </summary>
    Private Sub lvRules_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvRules.ItemCheck
        Dim entry As ListViewItem = lvRules.Items.Item(e.Index)
        If entry.ImageIndex <> 2 Then e.NewValue = CheckState.Unchecked
    End Sub
    ''' <summary>
    ''' Shows only the rows whose failure cannot be fixed (image 1).
    ''' </summary>
    Private Sub ShowNotApplicableUnfixableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowNotApplicableUnfixableToolStripMenuItem.Click
        Me.lvRules.Items.Clear()
        For Each entry In globallvilist
            If entry.ImageIndex = 1 Then
                lvRules.Items.Add(entry)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Restores every row from the latest run.
    ''' </summary>
    Private Sub ShowALlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowALlToolStripMenuItem.Click
        Me.lvRules.Items.Clear()
        For Each entry In globallvilist
            lvRules.Items.Add(entry)
        Next
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub tsmiApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiApply.Click
        FixItems()
    End Sub
    Private Sub lcWarningText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lcWarningText.Click

    End Sub
    Private Sub OpenRuleBuilderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenRuleBuilderToolStripMenuItem.Click
        ' The builder's presence is checked again at click time; Shell starts it without waiting,
        ' so the analyzer stays usable.
        If IO.File.Exists(My.Application.Info.DirectoryPath & "\bparulebuilder.exe") Then
            ' Path.Combine gives the path with this system's separator, which Mono needs to start the
            ' builder from its own folder.
            Shell(IO.Path.Combine(My.Application.Info.DirectoryPath, "bparulebuilder.exe"), AppWinStyle.NormalFocus, False)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Starting at -1 means the first click on any column sorts that column ascending.
    ''' </summary>
    Dim sortColumn As Integer = -1
    ''' <summary>
    ''' A new column starts ascending, and clicking the same column again toggles between ascending
    ''' and descending.
    ''' </summary>
    Private Sub lvRules_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvRules.ColumnClick
        If (e.Column <> sortColumn) Then
            sortColumn = e.Column
            lvRules.Sorting = SortOrder.Ascending
        Else
            If (lvRules.Sorting = SortOrder.Ascending) Then
                lvRules.Sorting = SortOrder.Descending
            Else
                lvRules.Sorting = SortOrder.Ascending
            End If
        End If
        ' This sort uses the comparer from the previous click; assigning ListViewItemSorter on the
        ' next line sorts again by the clicked column and order.
        lvRules.Sort()
        ' Set the ListViewItemSorter property to a new ListViewItemComparer object. 
        lvRules.ListViewItemSorter = New ListViewItemComparer(e.Column, lvRules.Sorting)
    End Sub

End Class
