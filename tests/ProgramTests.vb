' Console output and the working folder are global, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ProgramTests

    ' Runs a part's own Main through its assembly's entry point and returns what it wrote to the
    ' console, with line ends as plain line feeds.
    Private Shared Function Run(ByVal name As String, ByVal ParamArray args() As String) As String
        ' The entry point is the assembly's Main, which may be declared with no parameters or with
        ' a String array of command-line arguments.
        Dim main As MethodInfo = Assembly.Load(name).EntryPoint
        Dim output As New StringWriter()
        ' The current writer is kept so the Finally block can put it back; without that, later
        ' tests and the runner would keep writing into this StringWriter even when Main throws.
        Dim original As TextWriter = Console.Out
        Console.SetOut(output)
        Try
            ' A Main with parameters gets the whole args array as its single argument; because
            ' args is a ParamArray, Run("CaseSelect") passes an empty String array rather than
            ' Nothing.
            main.Invoke(Nothing, If(main.GetParameters().Length = 0, Nothing, New Object() {args}))
        Finally
            Console.SetOut(original)
        End Try
        ' Line ends written as CR LF come back as LF, so each expected string here is built with
        ' vbLf.
        Return output.ToString().Replace(vbCr, "")
    End Function

    ' Shows the part's Form1, types text into the named box, clicks Test and returns the box's text.
    Private Shared Function ClickTest(ByVal name As String, ByVal box As String, ByVal text As String) As String
        ' The type is looked up as "<name>.Form1", so this relies on the part's namespace matching
        ' the name passed in; for "UsingOptionStrict" that is UsingOptionStrict.Form1.
        Dim form1 As Form = Activator.CreateInstance(Assembly.Load(name).GetType(name & ".Form1"))
        form1.Show()
        ' Controls(box) finds the control by its Name among the form's own controls.
        form1.Controls(box).Text = text
        Try
            ' PerformClick runs the click handler synchronously, so any exception it throws
            ' reaches the caller, and the box is read only after the handler has finished.
            CType(form1.Controls("btnTest"), Button).PerformClick()
            Return form1.Controls(box).Text
        Finally
            ' The form is closed even when the click handler throws, so a failing test leaves no
            ' window open.
            form1.Close()
        End Try
    End Function

    Private Shared Function TempFolder() As String
        ' GetRandomFileName gives a new name on each call, so every caller gets its own empty
        ' folder.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    <Theory>
    <InlineData("moe", "You entered Moe")>
    <InlineData("larry", "You entered Larry or Curly")>
    <InlineData("curly", "You entered Larry or Curly")>
    <InlineData("shemp", "You entered shemp")>
    Public Sub CaseSelectAnswersEachName(ByVal name As String, ByVal expected As String)
        Assert.Equal(expected & vbLf, Run("CaseSelect", name))
    End Sub

    <Fact>
    Public Sub CaseSelectWithoutANameSaysSo()
        Assert.Equal("You entered nothing" & vbLf, Run("CaseSelect"))
    End Sub

    <Fact>
    Public Sub ListDictionaryKeepsInsertionOrderAndFindsByKey()
        Dim output As String = Run("listdictionaryvb")
        Assert.Contains("Loop through the Keys" & vbLf & "Cutlass Supreme" & vbLf & "Cutlass Supreme Broughm" & vbLf & "Prism" & vbLf, output)
        Assert.EndsWith("The Prism's properties: Geo - Prism (1995)" & vbLf, output)
    End Sub

    <Fact>
    Public Sub ArrayListTrimsRemovesAndTellsTypes()
        Dim output As String = Run("arraylistvb")
        Assert.Contains("Number AFTER ArrayList is Trimmed: 3" & vbLf, output)
        Assert.Contains("Number of cars AFTER car3 is removed: 2" & vbLf & "The car was found in the Array: False" & vbLf, output)
        Assert.EndsWith("Car in array: Jaguar" & vbLf & "CAR" & vbLf & "TRUCK" & vbLf, output)
    End Sub

    <Fact>
    Public Sub ConditionalCompilationWritesDebuggingInDebugBuild()
        ' ClickTest does not strip CR, so this expectation keeps the CR LF line ends that the
        ' form's text box holds.
        Assert.Equal("Demo" & vbCrLf & "Debugging" & vbCrLf & "MyConstant = False" & vbCrLf, ClickTest("ConditionalCompilation", "txtMessage", ""))
    End Sub

    <Fact>
    Public Sub EventLogReaderListsTheApplicationLog()
        ' Pointing the Mono event log at a new local folder starts the test with no earlier
        ' entries; the loop then writes entries 1, 2 and 3 under the source "ProgramTests".
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & TempFolder())
        For id As Integer = 1 To 3
            EventLog.WriteEntry("ProgramTests", "Entry " & id, EventLogEntryType.Information, id)
        Next
        Dim output As String = Run("ienumerableienumeratorvb")
        ' The first line is written without a line end, so "Entry 1" runs straight into the first
        ' listing line "0 - 2 : ".
        Assert.StartsWith("The current entry is: Entry 1" & "0 - 2 : ", output)
        Assert.Contains(vbLf & "1 - 3 : ", output)
        ' Only rows numbered 0 and 1 appear, one for each of the two entries after the current
        ' one; no row 2 is listed.
        Assert.DoesNotContain("2 - ", output)

        ' A second new folder holds a log whose source exists but has no entries, and the program
        ' then prints nothing at all.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & TempFolder())
        EventLog.CreateEventSource("ProgramTests", "Application")
        Assert.Equal("", Run("ienumerableienumeratorvb"))
    End Sub

    <Fact>
    Public Sub ArrayReversesClonesAndClears()
        Dim output As String = Run("arrayvb")
        ' "4The Rank" shows that the last-occurrence line is written without a line end.
        Assert.StartsWith("The Find the index of '12' :3" & vbLf & "Find the last occurance of '6' : 4The Rank is: 2" & vbLf, output)
        Assert.Contains("REVERSE!!!" & vbLf & "Chevrolet Trailblazer-2001" & vbLf & "Ford Excursion-2002" & vbLf & "Toyota Sequoia-2003" & vbLf, output)
        Assert.EndsWith("Chevrolet Trailblazer-2001" & vbLf & "Ford Excursion-2002" & vbLf & "Chevrolet Trailblazer-2001" & vbLf &
                        "Chevrolet Trailblazer-2001" & vbLf & "Chevrolet Trailblazer-2001" & vbLf, output)
    End Sub

    <Fact>
    Public Sub GardarexSetsAndRemovesRanges()
        Dim output As String = Run("gardarex")
        Assert.EndsWith("After SetRange" & vbLf & "Geo - Prism (1995)" & vbLf & "Oldsmobile - Cutlass Supreme (1985)" & vbLf &
                        "Oldsmobile - Cutlass Supreme (1986)" & vbLf & "Dodge - Viper (2002)" & vbLf & "Jaguar - XJ8 (2001)" & vbLf &
                        "Mercedes - SL55 (2003)" & vbLf & "GMC - Suburban (2003)" & vbLf & vbLf & "After RemoveRange" & vbLf &
                        "Geo - Prism (1995)" & vbLf & "Mercedes - SL55 (2003)" & vbLf & "GMC - Suburban (2003)" & vbLf, output)
    End Sub

    <Fact>
    Public Sub DoLoopRunsOnce()
        Assert.Equal("The DO UNTIL, check LAST looped: 1 times." & vbLf, Run("DoLoopStatement"))
    End Sub

    <Fact>
    Public Sub IListSortingSortsByYearAndFindsCar1()
        Assert.EndsWith("SORT!!!" & vbLf & "Jaguar - XJ8 (2001)" & vbLf & "Dodge - Viper (2002)" & vbLf & "Mercedes - SL55 (2003)" & vbLf &
                        "Found Car1 as location: 1" & vbLf, Run("ilistsortingvb"))
    End Sub

    <Fact>
    Public Sub WhileLoopsCount()
        Assert.Equal("The While statement looped 4 times." & vbLf & "The second While statement looped 5 times." & vbLf, Run("WhileStatement"))
    End Sub

    <Fact>
    Public Sub OperatorsPrintsGreetings()
        Assert.Equal("Hello World" & vbLf & "Hi" & vbLf, Run("OperatorsExpressionsStatements"))
    End Sub

    <Fact>
    Public Sub QueuePeeksThenDequeuesInOrder()
        ' The program writes every part without line ends, so the whole output is one run of text.
        Assert.Equal("First element: BobThe next victim of FIFO: BobThe next victim of FIFO: SteveThe next victim of FIFO: Scott", Run("queuevb"))
    End Sub

    <Fact>
    Public Sub HybridDictionaryListsAllKeys()
        ' Splitting on the header leaves the key list in parts(1) and everything after it in
        ' parts(2).
        Dim parts() As String = Run("hybridvb").Split(New String() {"Loop through the Keys" & vbLf}, StringSplitOptions.None)
        Assert.Equal("Cutlass Supreme" & vbLf & "Cutlass Supreme Broughm" & vbLf & "Prism" & vbLf & "Grand Voyager" & vbLf & "Altima" & vbLf & vbLf, parts(1))
        ' Blank lines are dropped before counting, so only the 15 lines with text in the second
        ' section are counted.
        Assert.Equal(15, parts(2).Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries).Length)
    End Sub

    <Theory>
    <InlineData("moe", "Moe was entered.")>
    <InlineData("larry", "Larry was entered.")>
    <InlineData("shemp", "Shemp was entered.")>
    <InlineData("curly", "Must be Curly.")>
    Public Sub IfThenElseAnswersEachName(ByVal name As String, ByVal expected As String)
        Assert.Equal(expected & vbLf, Run("IfThenElse", name))
    End Sub

    <Fact>
    Public Sub IfThenElseWithoutANameSaysSo()
        Assert.Equal("Nothing was entered." & vbLf, Run("IfThenElse"))
    End Sub

    <Fact>
    Public Sub DictionaryEnumeratorShowsOneEntryTwice()
        Dim cars As New Dictionary(Of String, String) From {{"First", "Oldsmobile"}, {"Second", "Geo"}, {"Third", "Plymouth"}}
        ' Output is split on LF only, so each element holds a single printed line.
        Dim lines() As String = Run("idictionaryenumeration").Split(ChrW(10))
        ' The three "Car:" lines are compared after sorting because the test makes no assumption
        ' about the order in which the enumerator returns them.
        Assert.Equal(cars.Keys.Select(Function(k) "Car: " & k).OrderBy(Function(l) l), lines.Take(3).OrderBy(Function(l) l))
        ' The fourth line names whichever key the program showed, and the next three lines must
        ' match that key; for example "Second" needs "The value is: Geo".
        Dim key As String = lines(3).Replace("The key is: ", "")
        Assert.Equal({"The value is: " & cars(key), "Once again, the key is: " & key, "Once again, the value is: " & cars(key)}, lines.Skip(4).Take(3))
    End Sub

    <Fact>
    Public Sub MoreAboutConsoleAppsPrintsEachArgumentAndReturnsZero()
        Assert.Equal("Argument 0: one" & vbLf & "Argument 1: two words" & vbLf & "Argument 2: three" & vbLf, Run("MoreAboutConsoleApps", "one", "two words", "three"))
        ' With no arguments nothing is printed.
        Assert.Equal("", Run("MoreAboutConsoleApps"))
        ' Main is invoked directly here so that its Integer return value, boxed as an Object, can
        ' be compared with 0.
        Assert.Equal(0, Assembly.Load("MoreAboutConsoleApps").EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
    End Sub

    <Fact>
    Public Sub ForLoopExitsAtSeven()
        ' Numbers 1 through 6 are printed; the loop leaves before printing 7.
        Assert.Equal("Now testing the exit for ..." & vbLf & "1" & vbLf & "2" & vbLf & "3" & vbLf & "4" & vbLf & "5" & vbLf & "6" & vbLf, Run("ForLoop"))
    End Sub

    <Fact>
    Public Sub VbException2ReportsTheMissingFile()
        ' Only the start of the message is checked, because the rest of it depends on the path the
        ' program tried to open.
        Assert.StartsWith("The error was Could not find file", Run("vbexception2"))
    End Sub

    <Fact>
    Public Sub SortedListKeepsKeysInOrder()
        Dim output As String = Run("sortedlistvb")
        Assert.StartsWith("Index of key Third: 2" & vbLf & "Value of Third: Plymouth Grand Voyager" & vbLf & "Car count: 3" & vbLf, output)
        Assert.EndsWith("Using Indexes" & vbLf & "=============" & vbLf & "First - Oldsmobile Cutlas Supreme" & vbLf &
                        "Second - Geo Prism" & vbLf & "Third - Plymouth Grand Voyager" & vbLf, output)
    End Sub

    <Fact>
    Public Sub OptionStrictConvertsANumberAndRefusesText()
        ' "5" converts without an exception; "five" makes the click handler throw
        ' InvalidCastException, which passes out through PerformClick.
        ClickTest("UsingOptionStrict", "txtTest", "5")
        Assert.Throws(Of InvalidCastException)(Function() ClickTest("UsingOptionStrict", "txtTest", "five"))
    End Sub

    <Fact>
    Public Sub VbExceptionCreatesTheFileThenFindsItThere()
        Dim current As String = Environment.CurrentDirectory
        ' The program creates its file in the working folder, so a fresh folder means the first
        ' run never finds the file.
        Environment.CurrentDirectory = TempFolder()
        Try
            Assert.Equal("That's all folks!!!" & vbLf, Run("vbexception"))
            ' The second run depends on the file that the first run left in the same folder, so
            ' the two calls must stay in this order.
            Assert.Equal("The file already exists!" & vbLf & "That's all folks!!!" & vbLf &
                         "The exception that was thrown was: That file already exists on the hard drive!" & vbLf & vbLf, Run("vbexception"))
        Finally
            ' The working folder is process-wide, so it is restored even when an assertion fails.
            Environment.CurrentDirectory = current
        End Try
    End Sub

End Class
