Module EquationEvaluator

    ''' <summary>
    ''' Name should be one letter, since ParseEquation looks up one character at a time.
    ''' </summary>
    Structure NamedVariable

        Dim Name As String
        Dim Value As Double

    End Structure

    ''' <summary>
    ''' Matching ignores case, and with duplicate names the first entry wins. When nothing matches,
    ''' Value is left untouched and False is returned.
    ''' </summary>
    Function getVariable(ByVal Name As String, ByRef Variables() As NamedVariable, ByRef Value As Double) As Boolean
        getVariable = False
        If Variables Is Nothing Then Exit Function
        For i As Integer = 0 To UBound(Variables)
            If Name.ToUpper = Variables(i).Name.ToUpper Then
                Value = Variables(i).Value
                getVariable = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' This is an exact, case-sensitive comparison of the whole string.
    ''' </summary>
    Function IsAnOperation(ByVal anOperation As String, ByVal Operations() As String) As Boolean
        IsAnOperation = False
        If Operations Is Nothing Then Exit Function
        For i As Integer = 0 To UBound(Operations)
            If anOperation = Operations(i) Then
                IsAnOperation = True
                Exit For
            End If
        Next
    End Function

    Function IsValidTerm(ByVal term As String, ByRef Operations() As String) As Boolean
        ' A term is OK ie should be a number or an operation.
        IsValidTerm = (IsNumeric(term) Or IsAnOperation(term, Operations))
    End Function

    Function DefaultOperations() As String()
        ' Each operator must be a single character, because ParseEquation tests the equation one
        ' character at a time.
        Return {"(", ")", "+", "-", "*", "/", "^"}
    End Function


    ''' <summary>
    ''' Returns True with Answer set on success. On a parse or translation failure Answer is left
    ''' unchanged.
    ''' </summary>
    Function EvaluateEquation(ByVal Equation As String, _
                                ByRef Variables() As NamedVariable, _
                                ByRef Answer As Double) As Boolean
        Dim Terms() As String
        Dim myString As String
        Dim postFixTerms() As String
        Dim Operations() As String

        EvaluateEquation = True
        Terms = Nothing
        postFixTerms = Nothing
        Operations = DefaultOperations()

        ' Plain numbers skip parsing entirely.
        If IsNumeric(Equation) Then
            Answer = Convert.ToDouble(Equation)
        Else
            myString = Replace(Equation, " ", "")

            ' An empty equation or one of only spaces gives 0 and still counts as success.
            If myString = Nothing Then

                Answer = 0

            Else

                ' ParseEquation signals failure by leaving Terms as Nothing, which
                ' TranlateToPostFix then rejects.
                Call ParseEquation(Equation, Operations, Variables, Terms)

                If TranlateToPostFix(Terms, postFixTerms, Operations) Then
                    EvaluateEquation = EvaluatePostFix(postFixTerms, Answer)
                Else
                    EvaluateEquation = False
                End If

            End If

        End If

    End Function


    'NOTE : Variable names must be single letters
    Public Sub ParseEquation(ByVal Equation As String, _
                            ByRef Operations() As String, _
                            ByRef Variables() As NamedVariable, _
                            ByRef Terms() As String)
        Dim i As Integer, c As Integer, iChar As String
        Dim currentTerm As String
        Dim varValue As Double
        Dim myString As String
        ' Without an operator list nothing can be split into terms, so Terms is cleared.
        If Operations Is Nothing Then Terms = Nothing : Exit Sub
        c = 0
        currentTerm = Nothing
        iChar = Nothing
        myString = Replace(Equation, " ", "")
        If myString Is Nothing Then
            Terms = Nothing
        Else
            For i = 0 To myString.Count - 1
                iChar = myString(i)
                If IsAnOperation(iChar, Operations) Then
                    If currentTerm Is Nothing Then
                    Else
                        If IsNumeric(currentTerm) Then
                            PushStack(Terms, currentTerm)
                        Else
                            Terms = Nothing : Exit Sub
                        End If
                    End If
                    PushStack(Terms, iChar)
                    currentTerm = Nothing
                ElseIf getVariable(iChar, Variables, varValue) Then
                    If currentTerm Is Nothing Then
                    Else
                        Terms = Nothing : Exit Sub
                    End If
                    ' The value is inserted as text and becomes a single term, even when it is
                    ' negative.
                    PushStack(Terms, Format(varValue))
                Else
                    ' Characters that are neither operators nor variables build up a number. So
                    ' "1E5" is read as scientific notation unless E is a variable, and any other
                    ' letter makes the term fail IsNumeric and the whole parse fail.
                    currentTerm = currentTerm & iChar
                End If
            Next
            If currentTerm Is Nothing Then
            Else
                If IsNumeric(currentTerm) Then
                    PushStack(Terms, currentTerm)
                Else
                    Terms = Nothing
                End If
            End If
        End If
    End Sub

    Function TranlateToPostFix(ByRef InFixTerms() As String, _
                            ByRef PostFixTerms() As String, _
                            ByRef Operations() As String) As Boolean
        Dim i As Integer, iTerm As String
        Dim opStack() As String
        Dim strStack() As String
        TranlateToPostFix = False
        PostFixTerms = Nothing
        If InFixTerms Is Nothing Then Exit Function
        i = -1
        iTerm = Nothing : opStack = Nothing : strStack = Nothing

        Do
            i = i + 1
            If i > UBound(InFixTerms) Then 'finished moving reading input terms
                ' Operators still stacked when the input ends are emitted from the top down.
                Do Until opStack Is Nothing  ' remove rest of the operations from the stack
                    PushStack(PostFixTerms, PopStack(opStack))
                Loop
                TranlateToPostFix = True : Exit Do
            Else
                iTerm = InFixTerms(i)
                If Not IsValidTerm(iTerm, Operations) Then
                    PostFixTerms = Nothing : Exit Do
                ElseIf IsNumeric(iTerm) Then
                    ' if the term is a number push it straight away to postfixterms
                    PushStack(PostFixTerms, iTerm)
                ElseIf iTerm = ")" Then
                    ' look for the matching "("
                    If opStack Is Nothing Then PostFixTerms = Nothing : Exit Do
                    For x As Integer = UBound(opStack) To 0 Step -1
                        ' Operators above the nearest "(" move to the output; the "(" itself is
                        ' dropped afterwards.
                        If opStack(x) = "(" Then  ' found "("
                            Exit For
                        Else ' move op to postfix
                            PushStack(PostFixTerms, PopStack(opStack))
                        End If
                    Next
                    ' pop the "(" off
                    If ReadStack(opStack) = "(" Then PopStack(opStack)
                    ' if iterm is an operation
                Else
                    If Not opStack Is Nothing Then
                        ' Pop while the stacked operator ranks at least as high as the incoming
                        ' one. Equal ranks pop, so + - * / are left-associative (8-3-2 = 3). "^"
                        ' comes in at 4 but sits at 3, so it is right-associative (2^3^2 = 512).
                        ' "(" comes in at 4 and sits at 0, so it is always pushed and nothing pops
                        ' past it.
                        Do Until ISPriority(ReadStack(opStack)) < ICPriority(iTerm)
                            PushStack(PostFixTerms, PopStack(opStack))
                        Loop
                    End If
                    PushStack(opStack, iTerm)
                End If
            End If
        Loop

        '  1.  Start with processing stack empty and input string holding the
        '      infix expression (left to right scan order).
        '  2.  Get next input token.
        '  3.  While the processing stack holds higher precedence incoming
        '      operators at the top, pop them onto the output.
        '  4a. If the processing stack is not holding a left parenthesis, push
        '      the current incoming token onto the stack.
        '  4b. If the processing stack is holding a left parenthesis, pop using
        '      advance input for output until the matching right parenthesis is
        '      output. Discard the matching parenthesis.
        '  5.  If a token is available, return to step 2.
        '  6.  While the processing stack still has tokens, pop them to the
        '      output.
        '  7.  End.
    End Function

    Function EvaluatePostFix(ByRef PostFixTerms() As String, _
                            ByRef Answer As Double) As Boolean
        ' This is really simple and rely on no invalid sequences of terms
        ' Should have already been checked in the parse stage and translate postfix stage
        Dim i As Integer, y As Double, x As Double, iTerm As String
        Dim mystack() As String
        EvaluatePostFix = False
        If PostFixTerms Is Nothing Then Exit Function
        mystack = Nothing
        iTerm = Nothing
        For i = 0 To UBound(PostFixTerms)
            iTerm = PostFixTerms(i)
            If IsNumeric(iTerm) Then
                PushStack(mystack, iTerm)
            ElseIf mystack IsNot Nothing AndAlso mystack.Count >= 2 Then
                ' The first value popped is the right operand, so "8 2 -" gives 6 and "8 2 /"
                ' gives 4.
                y = Convert.ToDouble(PopStack(mystack))
                x = Convert.ToDouble(PopStack(mystack))
                PushStack(mystack, PerformOperation(x, y, iTerm))
            Else
                ' NOT A VALID EQUATION
                Exit Function
            End If
        Next
        If mystack Is Nothing OrElse mystack.Count <> 1 Then
            Exit Function
        Else
            Answer = ReadStack(mystack)
            EvaluatePostFix = True
        End If
    End Function
    Function ISPriority(ByVal term As String) As Integer
        ' highest value gives highest priority
        Select Case term
            ' Nothing and ")" rank below every operator, so they never cause a pop.
            Case ")", Nothing
                Return -666
            Case "^"
                Return 3
            Case "*", "/"
                Return 2
            Case "+", "-"
                Return 1
            Case "("
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' This incoming rank differs from ISPriority only for "^" and "(".
    ''' </summary>
    Function ICPriority(ByVal term As String) As Integer
        ' highest value gives highest priority
        Select Case term
            Case ")", Nothing
                Return -666
            Case "^"
                Return 4
            Case "*", "/"
                Return 2
            Case "+", "-"
                Return 1
            Case "("
                Return 4
        End Select
    End Function

    Function PerformOperation(ByVal Term1 As Double, ByVal Term2 As Double, ByVal Operation As String) As Double
        Select Case Operation
            Case "^"
                Return Term1 ^ Term2
            Case "*"
                Return Term1 * Term2
            Case "/"
                ' A divisor within vmlTolerance_Zero of zero returns -666666 instead of raising.
                ' An unknown operator returns the same value.
                If Math.Abs(Term2) < vmlTolerance_Zero Then
                    Return -666666
                Else
                    Return Term1 / Term2
                End If
            Case "+"
                Return Term1 + Term2
            Case "-"
                Return Term1 - Term2
            Case Else
                Return -666666
        End Select
    End Function
End Module
