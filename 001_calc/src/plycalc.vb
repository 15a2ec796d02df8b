''' <summary>
''' Evaluates a polynomial given on the command line and logs the result. Main turns each argument
''' into a number, either directly or by reading a name.var file. The first number is the point x,
''' and the rest alternate coefficient and exponent. processcall passes them to PlyCalc for the sum,
''' and printoperation shows the same list as text. A "!name" argument also saves the result to
''' name.var for later runs.
''' </summary>
Module plycalc
    ''' <summary>
    ''' Factors are read as coefficient/exponent pairs, so value 2 with factors 3,2,1,0 gives 3*2^2
    ''' + 1*2^0 = 13, and a trailing unpaired coefficient adds nothing.
    ''' </summary>
    Function PlyCalc(ByVal value As Double, ByVal factors As List(Of Double))
        Dim nonewfac As Boolean, lastfactor As Double, reply As Double
        For Each factor As Double In factors
            ' nonewfac is True while a coefficient waits for its exponent.
            If nonewfac Then
                reply += lastfactor * value ^ factor
                nonewfac = False
            Else
                lastfactor = factor
                nonewfac = True
            End If
        Next
        PlyCalc = reply
    End Function
    Function processcall(ByVal args As List(Of Double)) As Double
        Dim Count As Integer = 0, value As Double
        Dim factors As New List(Of Double)
        For Each arg As Double In args
            ' The first argument becomes x and all later ones form the pair list.
            If Count = 0 Then
                value = arg
                Count += 1
            Else
                factors.Add(arg)
                Count += 1
            End If
        Next
        processcall = PlyCalc(value, factors)
    End Function
    Function printoperation(ByVal args As List(Of Double)) As String
        Dim result As String = "", count As Integer = 0
        ' Each Double is converted to text, with odd positions being coefficients and even ones
        ' exponents, so 2,3,2,-1,0 ends as "P(2) => 3x ^ 2 - 1 ".
        For Each arg As String In args
            If count = 0 Then
                'export value
                result = "P(" & arg & ") => "
                count += 1
            Else
                If count Mod 2 = 1 Then
                    'export factor
                    If count = 1 Then
                        result &= arg & "x ^ "
                    ElseIf arg < 0 Then
                        result &= "- " & Math.Abs(CDbl(arg)) & "x ^ "
                    Else
                        result &= "+ " & arg & "x ^ "
                    End If
                Else
                    'export index
                    result &= arg & " "
                End If
                count += 1
            End If
        Next
        ' Exponent 1 shows as plain x, and exponent 0 drops the x.
        result = Replace(Replace(result, "x ^ 1 ", "x "), "x ^ 0 ", " ")
        Return result
    End Function
    Sub Main()
        ' Because errors resume, the Err check after a file read is how a missing variable is
        ' caught.
        On Error Resume Next
        Dim args As New List(Of Double), var As String, reply As String, bstore As Boolean = False, store As String = ""
        My.Computer.FileSystem.WriteAllText("log.log", "> plycalc " & Command() & vbNewLine, True)
        For Each grouping As String In My.Application.CommandLineArgs
            If Left(grouping, 1) = "!" Then
                bstore = True
                store = Replace(grouping, "!", "")
            Else
                ' Text with letters has different upper and lower case forms, so it is read as a
                ' variable name.
                If UCase(grouping) <> LCase(grouping) Then
                    Err.Clear()
                    var = My.Computer.FileSystem.ReadAllText(grouping & ".var")
                    If Err.Number = 0 Then
                        args.Add(var)
                    Else
                        Console.WriteLine("VARIABLE ERROR")
                        My.Computer.FileSystem.WriteAllText("log.log", "Variable error: " & Err.Description & vbNewLine, True)
                    End If
                Else
                    If IsNumeric(grouping) Then
                        args.Add(grouping)
                    Else
                        Console.WriteLine("SYNTAX ERROR")
                        My.Computer.FileSystem.WriteAllText("log.log", "Syntax error: variable type not correct. Variable was " & grouping & vbNewLine, True)
                    End If
                End If
            End If
        Next
        If args.Count = 0 Then
            Console.WriteLine("ARGUMENT ERROR: no arguments specified.")
            End
        End If
        reply = processcall(args)
        If bstore Then
            Console.WriteLine(printoperation(args) & " -> " & store & " = " & reply)
            My.Computer.FileSystem.WriteAllText("log.log", printoperation(args) & " -> " & store & " = " & reply & vbNewLine, True)
            ' Overwrites the file, so the new result replaces any stored value.
            My.Computer.FileSystem.WriteAllText(store & ".var", reply, False)
        Else
            Console.WriteLine(printoperation(args) & store & " = " & reply)
            My.Computer.FileSystem.WriteAllText("log.log", printoperation(args) & " = " & reply & vbNewLine, True)
        End If
    End Sub
End Module
