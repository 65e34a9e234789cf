Imports System.Reflection
Imports System.Xml.Serialization
Imports BPA.Types
Imports BPAnalyzer

' The forms, the environment and the registry are shared by the whole process, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the programs' forms in the test process: private handlers are reached by reflection, the
''' message loop is pumped while the analyzer's background check runs, and message boxes are closed.
''' </summary>
Friend Module TestSupport
    Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do Until done()
            If DateTime.Now > deadline Then Throw New TimeoutException("The form did not finish in time")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs action on the analyzer and pumps until that many checks have finished (a fix or autofix
    ''' is followed by a refresh, a second check).
    ''' </summary>
    Sub WaitForChecks(ByVal analyzer As frmAnalyzerMain, ByVal action As Action, Optional ByVal checks As Integer = 1)
        Dim finished As Integer = 0
        AddHandler analyzer.bgProcess.RunWorkerCompleted, Sub() finished += 1
        action()
        PumpUntil(Function() finished >= checks)
    End Sub

    ''' <summary>
    ''' Runs action, closing every message box it shows, and returns the boxes' titles.
    ''' </summary>
    Function MessageBoxTitles(ByVal action As Action) As List(Of String)
        Dim titles As New List(Of String)
        Using closer As New Timer With {.Interval = 50}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                            titles.Add(box.Text)
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return titles
    End Function

    Function NewRule(ByVal type As ENUMS.BPARuleType, ByVal name As String, Optional ByVal path As String = Nothing, Optional ByVal item As String = Nothing, Optional ByVal expected As String = Nothing) As BPARule
        Return New BPARule With {.type = type, .Name = name, .Description = name & " description", .UUID = Guid.NewGuid.ToString, .Path = path, .ItemName = item, .ExpectedValue = expected}
    End Function

    ''' <summary>
    ''' Writes the rules as a rule file, as the builder's File > Save does.
    ''' </summary>
    Function SaveRuleSet(ByVal ParamArray rules() As BPARule) As String
        Dim file As String = Path.GetTempFileName
        Dim ruleset As New BPARuleSet
        ruleset.RuleSet.AddRange(rules)
        Using writer As New StreamWriter(file)
            Call New XmlSerializer(GetType(BPARuleSet)).Serialize(writer, ruleset)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Every field a rule file keeps, for comparing rules.
    ''' </summary>
    Function Describe(ByVal rule As BPARule) As String
        Return String.Join("|", rule.Name, rule.UUID, rule.Description, rule.type, rule.Path, rule.iniSection, rule.ServiceStartMode, rule.ServiceStatus, rule.ItemName, rule.ExpectedValue, rule.ScheduledTaskState)
    End Function

    Function RowImages(ByVal list As ListView) As Integer()
        Return list.Items.Cast(Of ListViewItem).Select(Function(row) row.ImageIndex).ToArray
    End Function
End Module
