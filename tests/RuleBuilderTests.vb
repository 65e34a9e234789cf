Imports System.ComponentModel
Imports BPA.Types
Imports BPA.Types.ENUMS
Imports BpaRuleBuilder

''' <summary>
''' These tests drive the builder's main form and its add and edit dialogs through their controls.
''' The private file-dialog handlers are invoked by reflection, so no real file dialog is shown.
''' </summary>
Public Class RuleBuilderTests
    ''' <summary>
    ''' Runs what opens a dialog (a menu item or a double-click) and returns the dialog it opened.
    ''' </summary>
    Private Function OpenDialog(Of T As Form)(ByVal open As Action) As T
        ' The action must open its dialog without blocking, so that the dialog is in OpenForms
        ' when the action returns. Last picks the most recently opened form of type T.
        open()
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    Private Sub LoadRules(ByVal builder As frmMain, ByVal file As String)
        ' Setting FileName and then invoking OFD_FileOk directly stands in for confirming the open
        ' dialog.
        builder.OFD.FileName = file
        CallPrivate(builder, "OFD_FileOk", builder.OFD, New CancelEventArgs)
    End Sub

    Private Function RowNames(ByVal builder As frmMain) As String()
        ' A row's text is compared against rule names throughout these tests.
        Return builder.lvRules.Items.Cast(Of ListViewItem).Select(Function(row) row.Text).ToArray
    End Function

    <Fact>
    Public Sub EachDialogAddsARuleToANewSetThatSavesAndLoadsBack()
        ' GetTempFileName creates an empty file, which the save handler then overwrites.
        Dim file As String = Path.GetTempFileName
        Using builder As New frmMain
            builder.Show()
            Dim registry As AddRegistry = OpenDialog(Of AddRegistry)(AddressOf builder.AddRegistryItemToolStripMenuItem.PerformClick)
            registry.teName.Text = "Registry"
            registry.tePath.Text = "HKLM\Software\Demo"
            registry.teValueName.Text = "Dir"
            registry.teExpectedValue.Text = "%HOME%"
            ' Index 1 of the type combo yields RegistryExpandableString, as the type assertion
            ' below shows.
            registry.cbType.SelectedIndex = 1
            registry.sbSave.PerformClick()
            Dim service As AddService = OpenDialog(Of AddService)(AddressOf builder.AddServiceToolStripMenuItem.PerformClick)
            service.teName.Text = "Service"
            service.teValueName.Text = "demo"
            ' Index 1 of the startup and status combos maps to AutoDelay and stopped, as asserted
            ' below.
            service.CBEStartup.SelectedIndex = 1
            service.CBEStatus.SelectedIndex = 1
            service.sbSave.PerformClick()
            Dim ini As AddINI = OpenDialog(Of AddINI)(AddressOf builder.AddINIToolStripMenuItem.PerformClick)
            ini.teName.Text = "INI"
            ini.tePath.Text = "/tmp/app.ini"
            ini.teINISection.Text = "General"
            ini.teValueName.Text = "Mode"
            ini.teExpectedValue.Text = "On"
            ini.sbSave.PerformClick()
            Dim task As addTask = OpenDialog(Of addTask)(AddressOf builder.AddTaskToolStripMenuItem.PerformClick)
            task.teName.Text = "Task"
            task.tePath.Text = "\Demo"
            task.teValueName.Text = "Backup"
            task.cbEnabled.Checked = True
            task.sbSave.PerformClick()

            Dim rules As List(Of BPARule) = builder.GlobalBPAList.RuleSet
            Assert.Equal({"Registry", "Service", "INI", "Task"}, RowNames(builder))
            ' Rules are kept in the order their dialogs were saved, the same order as the list
            ' rows.
            Assert.Equal({"RegistryExpandableString", "Service", "INISetting", "ScheduledTask"}, rules.Select(Function(rule) rule.type.ToString))
            Assert.Equal(ServiceStartup.AutoDelay, rules(1).ServiceStartMode)
            Assert.Equal(ServiceStatus.stopped, rules(1).ServiceStatus)
            Assert.True(rules(3).ScheduledTaskState)
            ' Every rule added through a dialog must carry a UUID that parses as a GUID.
            Assert.All(rules, Sub(rule) Assert.True(Guid.TryParse(rule.UUID, Nothing)))

            builder.SFD.FileName = file
            ' Invoking SFD_FileOk with FileName set writes the set to the temp file without
            ' showing the save dialog.
            CallPrivate(builder, "SFD_FileOk", builder.SFD, New CancelEventArgs)
            Using reloaded As New frmMain
                LoadRules(reloaded, file)
                ' Describe joins every field a rule file keeps, so this compares the whole
                ' save-and-load round trip rule by rule, not just the names.
                Assert.Equal(rules.Select(AddressOf Describe), reloaded.GlobalBPAList.RuleSet.Select(AddressOf Describe))
                Assert.Equal(RowNames(builder), RowNames(reloaded))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DialogsRefuseEmptyFieldsAndCancelAddsNothing()
        Using builder As New frmMain
            builder.Show()
            For Each item As ToolStripMenuItem In {builder.AddRegistryItemToolStripMenuItem, builder.AddServiceToolStripMenuItem, builder.AddINIToolStripMenuItem, builder.AddTaskToolStripMenuItem}
                ' Opening the dialog as the base Form type lets one loop handle all four dialog
                ' classes.
                Dim dialog As Form = OpenDialog(Of Form)(AddressOf item.PerformClick)
                ' Controls.Find searches child containers too, so the buttons are found by name
                ' wherever they sit in each dialog's layout.
                CType(dialog.Controls.Find("sbSave", True)(0), Button).PerformClick()
                ' Saving with empty fields must leave the dialog open rather than close it and add
                ' a rule.
                Assert.False(dialog.IsDisposed, dialog.Name & " saved empty fields")
                CType(dialog.Controls.Find("sbCancel", True)(0), Button).PerformClick()
                Assert.True(dialog.IsDisposed)
            Next
            Assert.Empty(builder.GlobalBPAList.RuleSet)
            Assert.Empty(builder.lvRules.Items)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheRuleInItsDialogAndSaveReplacesItInPlace()
        Dim registry As BPARule = NewRule(BPARuleType.RegistryExpandableString, "Registry", "HKLM\Software\Demo", "Dir", "%HOME%")
        Using builder As New frmMain
            builder.Show()
            ' The rules are written to a rule file and loaded back, the same way a user would open
            ' a set.
            LoadRules(builder, SaveRuleSet(registry, NewRule(BPARuleType.ScheduledTask, "Task", "\Demo", "Backup")))
            builder.lvRules.Items(0).Selected = True
            ' A real double-click needs mouse input, so OnDoubleClick is invoked by reflection;
            ' the selected row decides which rule the editor opens.
            Dim editor As AddRegistry = OpenDialog(Of AddRegistry)(Sub() CallPrivate(builder.lvRules, "OnDoubleClick", EventArgs.Empty))
            ' The editor must show the rule's type as the combo text and fill in the fields from
            ' the rule.
            Assert.Equal("Expandable String", editor.cbType.Text)
            Assert.Equal("%HOME%", editor.teExpectedValue.Text)
            editor.teName.Text = "Renamed"
            editor.sbSave.PerformClick()
            Assert.Equal({"Renamed", "Task"}, RowNames(builder))
            Assert.Equal({"Renamed", "Task"}, builder.GlobalBPAList.RuleSet.Select(Function(rule) rule.Name))
            ' Saving replaces the rule in place: it keeps its position, its UUID and its type, and
            ' only the name changes.
            Assert.Equal(registry.UUID, builder.GlobalBPAList.RuleSet(0).UUID)
            Assert.Equal(BPARuleType.RegistryExpandableString, builder.GlobalBPAList.RuleSet(0).type)
            ' An editor whose rule is removed while it is open replaces nothing when saved.
            builder.lvRules.Items(0).Selected = True
            editor = OpenDialog(Of AddRegistry)(Sub() CallPrivate(builder.lvRules, "OnDoubleClick", EventArgs.Empty))
            builder.lvRules.Items(0).Selected = True
            builder.RemoveToolStripMenuItem.PerformClick()
            ' Saving after the rule was removed must show exactly one message box, titled "BPA
            ' Editor", and must not add the rule back.
            Assert.Equal({"BPA Editor"}, MessageBoxTitles(AddressOf editor.sbSave.PerformClick))
            Assert.Equal({"Task"}, builder.GlobalBPAList.RuleSet.Select(Function(rule) rule.Name))
        End Using
    End Sub

    <Fact>
    Public Sub RulesLoadedWithoutUUIDAreSelectedAndEditedByTheirOwnRow()
        Dim first As BPARule = NewRule(BPARuleType.RegistryDword, "First", "HKLM\Software\Demo", "One", "1")
        Dim second As BPARule = NewRule(BPARuleType.RegistryDword, "Second", "HKLM\Software\Demo", "Two", "2")
        ' Without UUIDs the two rules cannot be told apart by UUID. They share a type and a path,
        ' so selection and editing have to go by row.
        first.UUID = Nothing
        second.UUID = Nothing
        Using builder As New frmMain
            builder.Show()
            LoadRules(builder, SaveRuleSet(first, second))
            builder.lvRules.Items(1).Selected = True
            ' Selecting a row fills the details pane, so the second row must show the second
            ' rule's name.
            Assert.Equal("Second", builder.teRegItemName.Text)
            Dim editor As AddRegistry = OpenDialog(Of AddRegistry)(Sub() CallPrivate(builder.lvRules, "OnDoubleClick", EventArgs.Empty))
            Assert.Equal("Second", editor.teName.Text)
            editor.teName.Text = "Renamed"
            editor.sbSave.PerformClick()
            Assert.Equal({"First", "Renamed"}, RowNames(builder))
            Assert.Equal({"First", "Renamed"}, builder.GlobalBPAList.RuleSet.Select(Function(rule) rule.Name))
        End Using
    End Sub

    <Fact>
    Public Sub SelectingARowShowsTheRuleAndThePageForItsType()
        ' ServiceStatus is left unset, so its default value is what the status combo shows below
        ' as "started".
        Dim service As BPARule = NewRule(BPARuleType.Service, "Service", item:="demo")
        service.ServiceStartMode = ServiceStartup.AutoDelay
        Using builder As New frmMain
            builder.Show()
            LoadRules(builder, SaveRuleSet(service))
            builder.lvRules.Items(0).Selected = True
            ' Selecting a Service rule must switch the detail tabs to the service page.
            Assert.Same(builder.tpService, builder.tcDetails.SelectedTab)
            Assert.Equal("Automatic (Delayed)", builder.CBEServiceStartup.Text)
            Assert.Equal("started", builder.CBEServiceStatus.Text)
            ' The details text box holds the rule as XML, with enum fields written by name.
            Assert.Contains("<ServiceStartMode>AutoDelay</ServiceStartMode>", builder.teDetails.Text)
            ' NewRule sets the description to the name followed by " description".
            Assert.Equal("Service description", builder.TeDescription.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveTakesTheRuleOutOfTheSetAndTheList()
        Using builder As New frmMain
            builder.Show()
            LoadRules(builder, SaveRuleSet(NewRule(BPARuleType.ScheduledTask, "First"), NewRule(BPARuleType.ScheduledTask, "Second")))
            builder.lvRules.Items(0).Selected = True
            ' Remove acts on the selected row, which here is the first one.
            builder.RemoveToolStripMenuItem.PerformClick()
            Assert.Equal({"Second"}, RowNames(builder))
            Assert.Equal({"Second"}, builder.GlobalBPAList.RuleSet.Select(Function(rule) rule.Name))
            ' Exit closes and disposes the form; the Using block's later Dispose on the already
            ' disposed form does no harm.
            builder.ExitToolStripMenuItem.PerformClick()
            Assert.True(builder.IsDisposed)
        End Using
    End Sub
End Class
