''' <summary>
''' Runs calc.exe under mono in a fresh folder, as a user does, and reads what it prints and writes.
''' </summary>
Public Class CalcTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test runs calc.exe in its own empty
    ''' folder, and log.log and .var files do not carry over between tests.
    ''' </summary>
    Private ReadOnly folder As String = NewFolder()

    Private Function Calc(ByVal ParamArray args As String()) As String
        Return Output(StartBuilt("calc.exe", folder, String.Join(" ", args), True))
    End Function

    Private Function Read(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(folder, name))
    End Function

    <Fact>
    Public Sub EvaluatesAndLogs()
        ' The first argument is the value of x, and the rest come as coefficient and exponent
        ' pairs: 3·2^2 + 1·2^0 = 12 + 1 = 13.
        Assert.Equal("P(2) => 3x ^ 2 + 1  = 13" & Environment.NewLine, Calc("2", "3", "2", "1", "0"))
        Assert.Contains("> plycalc 2 3 2 1 0" & vbNewLine & "P(2) => 3x ^ 2 + 1  = 13" & vbNewLine, Read("log.log"))
    End Sub

    <Fact>
    Public Sub StoresAndOverwritesVariable()
        Assert.Equal("P(2) => 3x ^ 2 + 1  -> res = 13" & Environment.NewLine, Calc("2", "3", "2", "1", "0", "!res"))
        Assert.Equal("13", Read("res.var"))
        ' With x = 1 the single term 5x^0 gives 5, which replaces the 13 stored before.
        Calc("1", "5", "0", "!res")
        Assert.Equal("5", Read("res.var"))
    End Sub

    <Fact>
    Public Sub RecallsVariableAsValue()
        File.WriteAllText(Path.Combine(folder, "res.var"), "13")
        ' res is read from res.var as the value of x, so 1x^1 at x = 13 gives 13.
        Assert.Equal("P(13) => 1x  = 13" & Environment.NewLine, Calc("res", "1", "1"))
    End Sub

    <Fact>
    Public Sub ReportsMistakes()
        Assert.Equal("ARGUMENT ERROR: no arguments specified." & Environment.NewLine, Calc())
        Assert.StartsWith("SYNTAX ERROR" & Environment.NewLine, Calc("2", "3", "#", "2"))
        Assert.Contains("Syntax error: variable type not correct. Variable was #", Read("log.log"))
        Assert.StartsWith("VARIABLE ERROR" & Environment.NewLine, Calc("missing", "1", "1"))
        Assert.Contains("Variable error: ", Read("log.log"))
    End Sub

    ''' <summary>
    ''' The rows cover a coefficient left without an exponent, which is printed but not summed (13);
    ''' a negative coefficient printed as a minus (12 − 6 = 6); and a large exponent (2^10 + 4 =
    ''' 1028).
    ''' </summary>
    <Theory>
    <InlineData("2 3 2 1 0 7", "P(2) => 3x ^ 2 + 1 + 7x ^  = 13")>
    <InlineData("2 3 2 -3 1", "P(2) => 3x ^ 2 - 3x  = 6")>
    <InlineData("2 1 10 4 0", "P(2) => 1x ^ 10 + 4  = 1028")>
    Public Sub FormatsAndSumsTerms(ByVal args As String, ByVal expected As String)
        Assert.Equal(expected & Environment.NewLine, Calc(args.Split(" "c)))
    End Sub
End Class
