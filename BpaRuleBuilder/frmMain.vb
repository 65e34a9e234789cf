' Keeps an in-memory BPARuleSet and the lvRules list view in step, using each rule's UUID, stored
' in its row's Tag, as the link between them. The Add menu items open one of four editor forms
' without blocking, and more than one can be open at once; when one closes, DialogClosing takes
' its saved rule and additem either appends it or replaces the rule and row that share its UUID.
' Loading reads an XML rule set, rebuilds every row and then swaps in the new set, while saving
' fills in missing UUIDs, clears two runtime fields and writes the set out. Selecting a row shows
' the rule's XML and fills the tab for its type, and double-clicking reopens the matching editor
' with that rule.
Imports BPA.Types
Imports BPA.Types.ENUMS
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports BPA.Utils
Public Class frmMain
    'Global dataset of BPAs
    Public GlobalBPAList As New BPARuleSet
    ''' <summary>
    ''' Starts at -1, which no clicked column index can equal, so the first header click always
    ''' sorts ascending.
    ''' </summary>
    Private sortcolumn As Integer = -1

    ''' <summary>
    ''' With isedit False the rule is appended and gets a new row. With isedit True the stored rule
    ''' and the row that share its UUID are both replaced, and the columns are name, rule type text,
    ''' output text and description.
    ''' </summary>
    Private Sub additem(ByVal bpa As BPARule, Optional ByVal isedit As Boolean = False)
        'Add the item into the Global RULE index first
        If isedit Then
            'Update existing rule
            Dim i As Integer = 0
            ' Counts up to the first rule with a matching UUID. With three rules and a match on
            ' the second, i ends at 1; with no match the loop runs out and i ends at 3, which the
            ' guard below skips.
            For Each rule In GlobalBPAList.RuleSet
                If rule.UUID = bpa.UUID Then
                    Exit For
                End If
                i = i + 1
            Next
            ' This indexed write is what replaces the stored rule. When no rule has the UUID (it
            ' was removed, or another profile was loaded, while its editor was open), i is past the
            ' end and nothing is replaced.
            If i < GlobalBPAList.RuleSet.Count Then GlobalBPAList.RuleSet.Item(i) = bpa
        Else
            GlobalBPAList.RuleSet.Add(bpa)
        End If


        Dim oedit As ListViewItem
        oedit = Nothing
        Dim bErrored As Boolean = False
        If (isedit = True) Then
            'This item exists, find it 
            Dim olv As ListViewItem
            ' Each row's Tag holds the UUID string written by additem or by the load handler, so
            ' it is compared directly against the rule's UUID.
            For Each olv In Me.lvRules.Items
                Dim itemuuid As String = olv.Tag
                If itemuuid = bpa.UUID Then
                    oedit = olv
                    Exit For
                End If
            Next
            ' The row goes with its rule, so no row means the edit has nothing to replace.
            If oedit Is Nothing Then
                ' The RuleSet write above has already run, so on this path the list holds the
                ' edited rule while its row keeps the old text.
                Dialogs.RaiseMsgBox("BPA Editor", "Could not find an edititem to update", 1, False, Nothing)
                bErrored = True
            End If
        Else
            'This item is new
            oedit = New ListViewItem
        End If

        If bErrored = False Then
            ' Clearing first means a row that is saved several times keeps the same columns
            ' instead of gaining new ones on each save.
            oedit.SubItems.Clear()
            oedit.Text = bpa.Name
            oedit.SubItems.Add(Translations.RuleTypeToString(bpa))
            oedit.SubItems.Add(Translations.RuleTypeOutputToString(bpa))
            oedit.SubItems.Add(bpa.Description)
            ' This Tag is the only key that selection, double-click and removal use to get from a
            ' row back to its rule.
            oedit.Tag = bpa.UUID
            'only add items if they are not in edit mode
            If isedit = False Then
                ' An edited row is already in the view, so adding it again would show the rule
                ' twice.
                Me.lvRules.Items.Add(oedit)
            End If

        End If

        ' Widths are fitted to the cell text and then to the header text, and the later call
        ' decides the final widths.
        Me.lvRules.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        Me.lvRules.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    Private Sub AddRegistryItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddRegistryItemToolStripMenuItem.Click
        ' The editor is shown modelessly, so this handler returns at once and the rule arrives
        ' later through DialogClosing.
        Dim oReg As New AddRegistry
        oReg.isEdit = False
        oReg.Show()
        AddHandler oReg.FormClosing, AddressOf Me.DialogClosing

    End Sub

    ''' <summary>
    ''' Picks the editor type from the sender's runtime type, and each check reads the default
    ''' instance in My.Forms only to get its type. A form whose hassaved is False adds nothing, and
    ''' a sender of any other type is ignored.
    ''' </summary>
    Private Sub DialogClosing(sender As Object, e As EventArgs)
        If sender IsNot Nothing Then
            If sender.GetType Is My.Forms.AddRegistry.GetType Then
                Dim oRegform As AddRegistry = sender
                If oRegform.hassaved = True Then
                    ' isEdit is passed on unchanged, so a form opened from a double-click replaces
                    ' the rule and one opened from the menu appends a new rule.
                    Me.additem(oRegform.PassBackBPA, oRegform.isEdit)
                End If
            ElseIf sender.GetType Is My.Forms.AddService.GetType Then
                Dim oService As AddService = sender
                If oService.hassaved = True Then
                    Me.additem(oService.PassBackBPA, oService.isEdit)
                End If
            ElseIf sender.GetType Is My.Forms.AddINI.GetType Then
                Dim oini As AddINI = sender
                If oini.hassaved = True Then
                    Me.additem(oini.PassBackBPA, oini.isEdit)
                End If
            ElseIf sender.GetType Is My.Forms.addTask.GetType Then
                Dim otask As addTask = sender
                If otask.hassaved = True Then
                    Me.additem(otask.PassBackBPA, otask.isEdit)
                End If
            End If
        End If

    End Sub

    Private Sub LoadBPAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadBPAToolStripMenuItem.Click
        ' Nothing is loaded here; the load runs in OFD_FileOk, which fires only when the user
        ' confirms a file.
        OFD.ShowDialog()
    End Sub

    Private Sub AddServiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddServiceToolStripMenuItem.Click
        Dim oService As New AddService
        oService.isEdit = False
        oService.Show()
        AddHandler oService.FormClosing, AddressOf Me.DialogClosing
    End Sub

    ''' <summary>
    ''' Finds the rule behind the selected row by UUID and opens the editor for its type, with
    ''' isEdit set so that saving replaces the rule. A rule type that no case lists opens nothing.
    ''' </summary>
    Private Sub lvRules_DoubleClick(sender As Object, e As EventArgs) Handles lvRules.DoubleClick
        'editing an item has been selected
        Dim bItemSelected As Boolean = False
        Dim oselectedItem As ListViewItem
        Dim oBPA As BPARule = Nothing
        ' With no selection, bItemSelected stays False and the double-click does nothing.
        If Me.lvRules.SelectedItems.Count > 0 Then
            oselectedItem = Me.lvRules.SelectedItems(0)

            Dim uuiditem As String = oselectedItem.Tag
            For Each rule In GlobalBPAList.RuleSet
                If rule.UUID = uuiditem Then
                    bItemSelected = True
                    oBPA = rule
                    Exit For
                End If
            Next

        End If
        'At this point we know what we want to edit
        If bItemSelected = True Then
            'we have a UUID of the Item we want to edit
            'Find the item form 
            ' - Create the form
            ' - Load the Item

            Select Case oBPA.type
                Case BPARuleType.RegistryDword, BPARuleType.RegistryString, BPARuleType.RegistryExpandableString
                    Dim oReg As New AddRegistry
                    oReg.isEdit = True
                    oReg.PassBackBPA = oBPA
                    oReg.Show()
                    AddHandler oReg.FormClosing, AddressOf Me.DialogClosing
                    ' The selection is cleared once the editor is open, and with nothing selected
                    ' the details pane keeps what it showed.
                    lvRules.SelectedItems.Clear()
                Case BPARuleType.Service
                    Dim oService As New AddService
                    oService.isEdit = True
                    oService.PassBackBPA = oBPA
                    oService.Show()
                    AddHandler oService.FormClosing, AddressOf Me.DialogClosing
                    lvRules.SelectedItems.Clear()
                Case BPARuleType.INISetting
                    Dim oini As New AddINI
                    oini.isEdit = True
                    oini.PassBackBPA = oBPA
                    oini.Show()
                    AddHandler oini.FormClosing, AddressOf Me.DialogClosing
                    lvRules.SelectedItems.Clear()
                Case BPARuleType.ScheduledTask
                    Dim otask As New addTask
                    otask.isEdit = True
                    otask.PassBackBPA = oBPA
                    otask.Show()
                    AddHandler otask.FormClosing, AddressOf Me.DialogClosing
            End Select
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        ' The write happens in SFD_FileOk, which fires only when the user confirms a file name.
        SFD.ShowDialog()
    End Sub

    Private Sub AddINIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddINIToolStripMenuItem.Click
        Dim oini As New AddINI
        oini.isEdit = False
        oini.Show()
        AddHandler oini.FormClosing, AddressOf Me.DialogClosing
    End Sub


    Private Sub AddTaskToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddTaskToolStripMenuItem.Click
        Dim otask As New addTask
        otask.isEdit = False
        otask.Show()
        AddHandler otask.FormClosing, AddressOf Me.DialogClosing
    End Sub


    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the chosen file into a new BPARuleSet, rebuilds all rows from it, and only then makes
    ''' it the current set.
    ''' </summary>
    Private Sub OFD_FileOk(sender As Object, e As CancelEventArgs) Handles OFD.FileOk
        Dim GlobalRuleSet As New BPARuleSet
        Dim xs As New XmlSerializer(GetType(BPARuleSet))
        Using OI As New IO.StreamReader(OFD.FileName)
            Dim xrs As New System.Xml.XmlReaderSettings
            ' DTDs are skipped and there is no resolver, so a DOCTYPE in the file is not processed
            ' and no outside resource is fetched while reading.
            xrs.DtdProcessing = System.Xml.DtdProcessing.Ignore
            xrs.XmlResolver = Nothing
            Using xr As System.Xml.XmlReader = System.Xml.XmlReader.Create(OI, xrs)
                ' If the XML does not parse, the exception leaves the handler here, before the
                ' rows are cleared, so the old list and view are left as they were.
                GlobalRuleSet = xs.Deserialize(xr)
            End Using
            OI.Close()
        End Using


        Me.lvRules.Items.Clear()
        'Rules are added by add item methods, this XML is saved and reloaded from memory
        For Each rule In GlobalRuleSet.RuleSet
            ' A rule without a UUID gets a new one, so its row's Tag matches only this rule.
            If rule.UUID Is Nothing Then
                rule.UUID = Guid.NewGuid.ToString
            End If
            Dim olv As New ListViewItem
            olv.Text = rule.Name
            olv.Tag = rule.UUID
            olv.SubItems.Add(Translations.RuleTypeToString(rule))
            olv.SubItems.Add(Translations.RuleTypeOutputToString(rule))


            olv.SubItems.Add(rule.Description)
            Me.lvRules.Items.Add(olv)
        Next
        ' The set is swapped in only after every row is built, so each Tag now points to a rule in
        ' this set.
        Me.GlobalBPAList = GlobalRuleSet
        Me.lvRules.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        Me.lvRules.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    ''' <summary>
    ''' Prepares the rules in memory and then writes the whole set as XML, overwriting the chosen
    ''' file.
    ''' </summary>
    Private Sub SFD_FileOk(sender As Object, e As CancelEventArgs) Handles SFD.FileOk
        For Each rule In Me.GlobalBPAList.RuleSet
            If rule.UUID Is Nothing Then
                rule.UUID = Guid.NewGuid.ToString

            End If
            ' Both fields are cleared on the rules in memory as well as in the file, so their
            ' values are also gone from the open session after a save.
            rule.extendeddetails = Nothing
            rule.ActualValue = Nothing

        Next

        Dim xs As New XmlSerializer(GetType(BPARuleSet))
        ' False overwrites any existing file rather than appending to it.
        Using OI As New IO.StreamWriter(SFD.FileName, False)
            xs.Serialize(OI, Me.GlobalBPAList)
            OI.Close()
        End Using


    End Sub

    ''' <summary>
    ''' Removes the first rule whose UUID matches the selected row, then the row itself. With no
    ''' selection, or with no matching rule, nothing changes.
    ''' </summary>
    Private Sub RemoveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveToolStripMenuItem.Click
        'find the highlighted item and remove it from memory and the rule list
        Dim oselected As ListViewItem
        Dim obpa As BPARule = Nothing
        If Me.lvRules.SelectedItems.Count > 0 Then

            oselected = Me.lvRules.SelectedItems(0)
            Dim itemuuid As String = oselected.Tag
            For Each BPARule In Me.GlobalBPAList.RuleSet
                If BPARule.UUID = itemuuid Then
                    obpa = BPARule
                    Exit For
                End If
            Next
        End If

        If obpa IsNot Nothing Then
            Me.GlobalBPAList.RuleSet.Remove(obpa)
            ' Nothing between the lookup and this line changes the selection, so this is the same
            ' row whose Tag was matched.
            Me.lvRules.Items.Remove(Me.lvRules.SelectedItems(0))
        End If
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Flat buttons with a fixed one-pixel tab height hide the tab headers, so pages change
        ' only when code sets SelectedTab.
        Me.tcDetails.Appearance = TabAppearance.FlatButtons
        Me.tcDetails.ItemSize = New Size(0, 1)
        Me.tcDetails.SizeMode = TabSizeMode.Fixed
        Me.tcDetails.SelectedTab = Me.tpDetails
    End Sub

    ''' <summary>
    ''' Shows the selected rule's description and its XML as XmlSerializer writes it, then moves to
    ''' the tab for its type and fills that tab's fields.
    ''' </summary>
    Private Sub lvRules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvRules.SelectedIndexChanged
        'find the highlighted item and show it

        Dim oBPA As BPARule = Nothing
        If Me.lvRules.SelectedItems.Count > 0 Then
            For Each BPARule In Me.GlobalBPAList.RuleSet
                If BPARule.UUID = Me.lvRules.SelectedItems(0).Tag.ToString Then
                    oBPA = BPARule
                    Exit For
                End If
            Next
        End If

        If oBPA IsNot Nothing Then
            Me.TeDescription.Text = oBPA.Description

            Using OOD As New IO.StringWriter
                Dim xs As New XmlSerializer(GetType(BPARule))
                xs.Serialize(OOD, oBPA)
                Me.teDetails.Text = OOD.ToString
            End Using

            'display element information for editing 
            Select Case oBPA.type
                Case BPARuleType.Service
                    Me.tcDetails.SelectedTab = Me.tpService
                    Me.teSVCItemName.Text = oBPA.Name
                    Me.teServiceValueName.Text = oBPA.ItemName
                    ' The combo box index order is Auto 0, AutoDelay 1, Manual 2, Disabled 3. A
                    ' value not listed here leaves the previous selection showing.
                    Select Case oBPA.ServiceStartMode
                        Case ServiceStartup.Disabled
                            Me.CBEServiceStartup.SelectedIndex = 3
                        Case ServiceStartup.Auto
                            Me.CBEServiceStartup.SelectedIndex = 0
                        Case ServiceStartup.AutoDelay
                            Me.CBEServiceStartup.SelectedIndex = 1
                        Case ServiceStartup.Manual
                            Me.CBEServiceStartup.SelectedIndex = 2
                    End Select

                    Select Case oBPA.ServiceStatus
                        Case ServiceStatus.running
                            Me.CBEServiceStatus.SelectedIndex = 0
                        Case ServiceStatus.stopped
                            Me.CBEServiceStatus.SelectedIndex = 1
                    End Select

                    'display information for editing
                Case BPARuleType.RegistryDword, BPARuleType.RegistryString, BPARuleType.RegistryExpandableString
                    Me.tcDetails.SelectedTab = Me.tpRegistry
                    Me.teRegItemName.Text = oBPA.Name
                    Me.teREGPath.Text = oBPA.Path
                    ' The combo box index order is String 0, ExpandableString 1, Dword 2, which
                    ' differs from the order of the case labels.
                    Select Case oBPA.type
                        Case BPARuleType.RegistryDword
                            Me.cbREGType.SelectedIndex = 2
                        Case BPARuleType.RegistryString
                            Me.cbREGType.SelectedIndex = 0
                        Case BPARuleType.RegistryExpandableString
                            Me.cbREGType.SelectedIndex = 1
                    End Select
                    Me.teREGValueName.Text = oBPA.ItemName
                    Me.teRegExpectedValue.Text = oBPA.ExpectedValue

                Case BPARuleType.ScheduledTask
                    Me.tcDetails.SelectedTab = Me.tpTask
                    Me.teTaskItemName.Text = oBPA.Name
                    Me.teTaskPath.Text = oBPA.Path
                    Me.tetaskValueName.Text = oBPA.ItemName
                    ' The task state is shown directly as the check box's checked value.
                    Me.cbTaskEnabled.Checked = oBPA.ScheduledTaskState
                Case BPARuleType.INISetting
                    Me.tcDetails.SelectedTab = Me.tpIni
                    Me.teiniName.Text = oBPA.Name
                    Me.teiniPath.Text = oBPA.Path
                    Me.teINISection.Text = oBPA.iniSection
                    Me.teiniValueName.Text = oBPA.ItemName
                    Me.teiniExpectedValue.Text = oBPA.ExpectedValue
                Case Else
                    ' Types without their own page fall back to the general details page.
                    Me.tcDetails.SelectedTab = Me.tpDetails
            End Select
            ' Focus goes back to the list so that arrow keys keep moving the selection.
            Me.lvRules.Focus()

        End If
    End Sub

    Private Sub tpService_Click(sender As Object, e As EventArgs) Handles tpService.Click

    End Sub

    Private Sub lvRules_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvRules.ColumnClick
        ' Clicking a new column sorts it ascending, and clicking the same column again switches
        ' the direction. For example, column 2 gives Ascending, column 2 again gives Descending,
        ' then column 0 gives Ascending.
        If e.Column <> sortcolumn Then
            ' Set the sort column to the new column.
            sortcolumn = e.Column
            ' Set the sort order to ascending by default.
            Me.lvRules.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            ' Determine what the last sort order was and change it.
            If (Me.lvRules.Sorting = Windows.Forms.SortOrder.Ascending) Then
                Me.lvRules.Sorting = Windows.Forms.SortOrder.Descending
            Else
                Me.lvRules.Sorting = Windows.Forms.SortOrder.Ascending
            End If
        End If
        ' Call the sort method to manually sort.
        Me.lvRules.Sort()
        ' Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object. Setting this property immediately sorts the 
        ' ListView using the ListViewItemComparer object.
        Me.lvRules.ListViewItemSorter = New ListViewItemComparer(e.Column, Me.lvRules.Sorting)
    End Sub
End Class
