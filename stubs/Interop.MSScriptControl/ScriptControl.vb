' Stand-in for Interop.MSScriptControl (COM interop of msscript.ocx): ScriptControlClass with Language and Eval, evaluating VBScript arithmetic and comparison expressions.
Imports System.Globalization

Namespace MSScriptControl

    ''' <summary>
    ''' The script control as src/Enter_Data.vb uses it: set Language to "VBScript", then Eval an
    ''' expression. Eval understands numbers (with "." as decimal point), + - * / \ Mod ^,
    ''' parentheses, unary minus and plus, and the comparisons = &lt;&gt; &lt; &gt; &lt;= &gt;=. Errors
    ''' throw, as the control raises a script error.
    ''' </summary>
    Public Class ScriptControlClass
        Implements ScriptControl

        Private _Language As String = ""

        Public Property Language As String Implements ScriptControl.Language
            Get
                Return _Language
            End Get
            Set(value As String)
                ' The real script control also accepts "JScript" as its Language; this stub throws
                ' ArgumentException for any name other than VBScript, in any letter case.
                If Not String.Equals(value, "VBScript", StringComparison.OrdinalIgnoreCase) Then
                    Throw New ArgumentException("Only the VBScript language is available.", "Language")
                End If
                _Language = value
            End Set
        End Property

        Public Function Eval(ByVal Expression As String) As Object Implements ScriptControl.Eval
            If _Language = "" Then Throw New InvalidOperationException("The script language is not set.")
            Dim p As New Expression_Parser(Expression)
            ' Only numeric literals, operators and parentheses are evaluated here. A string
            ' literal, a hexadecimal &H literal, a variable, a function call or "&" concatenation
            ' would be evaluated by the real control, but in this stub each throws a
            ' FormatException from the parser.
            Return p.Parse()
        End Function
    End Class

    ''' <summary>
    ''' The interface that ScriptControlClass implements, as in the interop assembly.
    ''' </summary>
    Public Interface ScriptControl
        Property Language As String
        Function Eval(ByVal Expression As String) As Object
    End Interface

#Region "Expression parser"
    ''' <summary>
    ''' Recursive descent over VBScript operator precedence, lowest first: comparison,
    ''' + and -, Mod, \, * and /, unary - and +, ^. Numbers are Double; a comparison gives a
    ''' Boolean.
    ''' </summary>
    Friend Class Expression_Parser
        Private ReadOnly Text As String
        Private Pos As Integer

        Friend Sub New(ByVal Expression As String)
            Text = If(Expression, "")
        End Sub

        Friend Function Parse() As Object
            Dim Result As Object = Parse_Comparison()
            Skip_Spaces()
            If Pos < Text.Length Then Throw Syntax_Error()
            Return Result
        End Function

        Private Function Syntax_Error() As Exception
            Return New FormatException("Syntax error at position " & (Pos + 1).ToString() & " in """ & Text & """.")
        End Function

        Private Sub Skip_Spaces()
            While Pos < Text.Length AndAlso Char.IsWhiteSpace(Text(Pos))
                Pos += 1
            End While
        End Sub

        Private Function Peek_Is(ByVal Token As String) As Boolean
            Skip_Spaces()
            Return String.Compare(Text, Pos, Token, 0, Token.Length, StringComparison.OrdinalIgnoreCase) = 0
        End Function

        Private Function Take(ByVal Token As String) As Boolean
            If Peek_Is(Token) Then
                ' A word operator must not run into a following name or number.
                If Char.IsLetter(Token(0)) Then
                    Dim After As Integer = Pos + Token.Length
                    If After < Text.Length AndAlso Char.IsLetterOrDigit(Text(After)) Then Return False
                End If
                Pos += Token.Length
                Return True
            End If
            Return False
        End Function

        Private Function Parse_Comparison() As Object
            Dim Left As Object = Parse_Additive()
            Do
                Dim Op As String = Nothing
                For Each t As String In New String() {"<=", ">=", "<>", "=", "<", ">"}
                    If Take(t) Then
                        Op = t
                        Exit For
                    End If
                Next
                If Op Is Nothing Then Return Left

                Dim a As Double = To_Number(Left)
                Dim b As Double = To_Number(Parse_Additive())
                Select Case Op
                    Case "<=" : Left = (a <= b)
                    Case ">=" : Left = (a >= b)
                    Case "<>" : Left = (a <> b)
                    Case "=" : Left = (a = b)
                    Case "<" : Left = (a < b)
                    Case ">" : Left = (a > b)
                End Select
            Loop
        End Function

        Private Function Parse_Additive() As Object
            Dim Left As Object = Parse_Mod()
            Do
                If Take("+") Then
                    Left = To_Number(Left) + To_Number(Parse_Mod())
                ElseIf Take("-") Then
                    Left = To_Number(Left) - To_Number(Parse_Mod())
                Else
                    Return Left
                End If
            Loop
        End Function

        Private Function Parse_Mod() As Object
            Dim Left As Object = Parse_Integer_Division()
            While Take("Mod")
                Dim a As Long = To_Whole(Left)
                Dim b As Long = To_Whole(Parse_Integer_Division())
                If b = 0 Then Throw New DivideByZeroException()
                ' Mod and \ give a Double in this stub, where VBScript returns an Integer or Long
                ' subtype.
                Left = CDbl(a Mod b)
            End While
            Return Left
        End Function

        Private Function Parse_Integer_Division() As Object
            Dim Left As Object = Parse_Multiplicative()
            While Take("\")
                Dim a As Long = To_Whole(Left)
                Dim b As Long = To_Whole(Parse_Multiplicative())
                If b = 0 Then Throw New DivideByZeroException()
                Left = CDbl(a \ b)
            End While
            Return Left
        End Function

        Private Function Parse_Multiplicative() As Object
            Dim Left As Object = Parse_Unary()
            Do
                If Take("*") Then
                    Left = To_Number(Left) * To_Number(Parse_Unary())
                ElseIf Take("/") Then
                    Dim b As Double = To_Number(Parse_Unary())
                    If b = 0 Then Throw New DivideByZeroException()
                    Left = To_Number(Left) / b
                Else
                    Return Left
                End If
            Loop
        End Function

        ''' <summary>
        ''' Negation binds looser than ^, so -2^2 is -4.
        ''' </summary>
        Private Function Parse_Unary() As Object
            If Take("-") Then Return -To_Number(Parse_Unary())
            If Take("+") Then Return To_Number(Parse_Unary())
            Return Parse_Power()
        End Function

        ''' <summary>
        ''' ^ is taken left to right, as VBScript does: 2^3^2 is 64.
        ''' </summary>
        Private Function Parse_Power() As Object
            Dim Left As Object = Parse_Primary()
            While Take("^")
                Dim Exponent As Double
                ' The exponent may carry its own sign, as in 2^-1.
                If Take("-") Then
                    Exponent = -To_Number(Parse_Primary())
                ElseIf Take("+") Then
                    Exponent = To_Number(Parse_Primary())
                Else
                    Exponent = To_Number(Parse_Primary())
                End If
                Left = Math.Pow(To_Number(Left), Exponent)
            End While
            Return Left
        End Function

        Private Function Parse_Primary() As Object
            Skip_Spaces()
            If Pos >= Text.Length Then Throw Syntax_Error()

            If Take("(") Then
                Dim Inner As Object = Parse_Comparison()
                If Not Take(")") Then Throw Syntax_Error()
                Return Inner
            End If

            ' Number: digits with an optional "." fraction and an optional exponent.
            Dim Start As Integer = Pos
            While Pos < Text.Length AndAlso Char.IsDigit(Text(Pos))
                Pos += 1
            End While
            If Pos < Text.Length AndAlso Text(Pos) = "."c Then
                Pos += 1
                While Pos < Text.Length AndAlso Char.IsDigit(Text(Pos))
                    Pos += 1
                End While
            End If
            If Pos = Start OrElse (Pos = Start + 1 AndAlso Text(Start) = "."c) Then
                Pos = Start
                Throw Syntax_Error()
            End If
            If Pos < Text.Length AndAlso (Text(Pos) = "E"c OrElse Text(Pos) = "e"c) Then
                Dim Mark As Integer = Pos
                Pos += 1
                If Pos < Text.Length AndAlso (Text(Pos) = "+"c OrElse Text(Pos) = "-"c) Then Pos += 1
                If Pos < Text.Length AndAlso Char.IsDigit(Text(Pos)) Then
                    While Pos < Text.Length AndAlso Char.IsDigit(Text(Pos))
                        Pos += 1
                    End While
                Else
                    Pos = Mark
                End If
            End If
            ' Every number becomes a Double here, so Eval("1+2") returns the Double 3, where
            ' VBScript returns an Integer subtype for small whole values.
            Return Double.Parse(Text.Substring(Start, Pos - Start), NumberStyles.Float, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' VBScript treats True as -1 and False as 0 in arithmetic.
        ''' </summary>
        Private Shared Function To_Number(ByVal Value As Object) As Double
            If TypeOf Value Is Boolean Then Return If(CBool(Value), -1.0, 0.0)
            Return CDbl(Value)
        End Function

        ''' <summary>
        ''' \ and Mod round their operands to whole numbers first (half to even).
        ''' </summary>
        Private Shared Function To_Whole(ByVal Value As Object) As Long
            Return CLng(Math.Round(To_Number(Value), MidpointRounding.ToEven))
        End Function
    End Class
#End Region

End Namespace
