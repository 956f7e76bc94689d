' Evaluates an arithmetic expression given as text, with single-letter variables and three-letter
' functions, in two phases inside Evaluar. The first phase scans the lowercased text into a flat
' list of Pieza tokens (numbers, operators, variables and functions), each tagged with the nesting
' level current when it was read, and records the deepest level in MaxNivel. The second phase
' walks the levels from deepest to 0. On each level it applies functions, then power, then
' multiply and divide, then add and subtract, folding each result into the nearest live piece on
' the left and flagging consumed pieces as evaluated. The piece list, the variable slots and
' MaxNivel are Shared, so every call reuses the same storage.
Namespace Funciones

    Public Class Evaluaciones

        ''' <summary>
        ''' Deepest level reached while scanning; the reduction loop counts down from it to 0, so it
        ''' is reset before each scan.
        ''' </summary>
        Private Shared MaxNivel As Integer

        ''' <summary>
        ''' The type codes match what the Pieza constructors store, 1 for numbers through 4 for
        ''' functions, and are compared against getTipo.
        ''' </summary>
        Private Shared TipoNúmero As Integer = 1

        Private Shared TipoOperador As Integer = 2

        Private Shared TipoVariable As Integer = 3

        Private Shared TipoFunción As Integer = 4

        ''' <summary>
        ''' A digit's character code minus Cero gives its numeric value, used to build Parte1 and
        ''' Parte2.
        ''' </summary>
        Private Shared Cero As Integer = 48

        ''' <summary>
        ''' A lowercase letter's character code minus NúmeroA gives its slot in Variables, both for
        ''' variable pieces and for values passed in.
        ''' </summary>
        Private Shared NúmeroA As Integer = 97

        ''' <summary>
        ''' Last starting offset checked in FuncionesMatemáticas; stepping by 3 from 0 to 39 tests
        ''' 14 entries, so the string needs at least 42 characters.
        ''' </summary>
        Private Shared TamañoDerecho As Integer = 39

        ''' <summary>
        ''' Read three characters at a time; the 1-based position of the matching entry becomes the
        ''' function number used by the Select Case in Evaluar.
        ''' </summary>
        Private Shared FuncionesMatemáticas As String = a.l.fu

        ''' <summary>
        ''' Cleared at the start of every Evaluar call and then read by index during reduction.
        ''' </summary>
        Private Shared arList As List(Of Pieza) = New List(Of Pieza)

        ''' <summary>
        ''' Twenty-six slots, indices 0 to 25; a value set by one call stays for later calls until
        ''' overwritten.
        ''' </summary>
        Private Shared Variables(25) As Double

        ''' <summary>
        ''' One token plus its running value. Numbers start with their value in mAcumulado, while
        ''' operators, variables and functions start at 0. A piece whose value has been folded
        ''' elsewhere is flagged evaluated so that searches skip it.
        ''' </summary>
        Protected Class Pieza

            Private mTipoPieza As Integer

            Private mNivel As Integer

            Private mNúmero As Double

            Private mOperador As Char

            Private mVariable As Integer

            Private mFunción As Integer

            Private mEvaluado As Boolean

            Private mAcumulado As Double

            ''' <summary>
            ''' The overload is picked by argument type: Double makes a number, Char an operator,
            ''' Integer a variable, and Integer plus String a function. Passing 0 instead of 0.0
            ''' would therefore make a variable piece.
            ''' </summary>
            Public Sub New(ByVal Número As Double, ByVal Nivel As Integer)
                Me.mTipoPieza = 1
                Me.mNúmero = Número
                Me.mNivel = Nivel
                Me.mEvaluado = False
                Me.mAcumulado = Número
            End Sub

            Public Sub New(ByVal Operador As Char, ByVal Nivel As Integer)
                Me.mTipoPieza = 2
                Me.mOperador = Operador
                Me.mNivel = Nivel
                Me.mEvaluado = False
                Me.mAcumulado = 0
            End Sub

            Public Sub New(ByVal Variable As Integer, ByVal Nivel As Integer)
                Me.mTipoPieza = 3
                Me.mVariable = Variable
                Me.mNivel = Nivel
                Me.mEvaluado = False
                Me.mAcumulado = 0
            End Sub

            ''' <summary>
            ''' Bandera is never stored; it only separates this overload from the Integer variable
            ''' one.
            ''' </summary>
            Public Sub New(ByVal Función As Integer, ByVal Nivel As Integer, ByVal Bandera As String)
                Me.mTipoPieza = 4
                Me.mFunción = Función
                Me.mNivel = Nivel
                Me.mEvaluado = False
                Me.mAcumulado = 0
            End Sub

            Public Function getAcumula() As Double
                getAcumula = Me.mAcumulado
            End Function

            Public Function isEvaluado() As Boolean
                isEvaluado = Me.mEvaluado
            End Function

            Public Function getNúmero() As Double
                getNúmero = Me.mNúmero
            End Function

            Public Function getOperador() As Char
                getOperador = Me.mOperador
            End Function

            Public Function getVariable() As Integer
                getVariable = Me.mVariable
            End Function

            Public Function getTipo() As Integer
                getTipo = Me.mTipoPieza
            End Function

            Public Function getNivel() As Integer
                getNivel = Me.mNivel
            End Function

            Public Function getFunción() As Integer
                getFunción = Me.mFunción
            End Function

            Public Sub setAcumula(ByVal Acumulado As Double)
                Me.mAcumulado = Acumulado
            End Sub

            Public Sub setEvaluado(ByVal Evaluado As Boolean)
                Me.mEvaluado = Evaluado
            End Sub

        End Class

        ''' <summary>
        ''' When EvaluaciónCorrecta is False, Resultado stays Nothing; on success it holds the
        ''' Double from the first piece.
        ''' </summary>
        Public Structure EvaluadorStruct

            Public EvaluaciónCorrecta As Boolean

            Public Resultado As Object

        End Structure

        Public Structure VariablesStruct

            ''' <summary>
            ''' Matched without regard to case, since Evaluar lowercases it before computing its
            ''' slot.
            ''' </summary>
            Public Variable As Char

            Public Valor As Double

        End Structure

        ''' <summary>
        ''' Returns at once on an unknown function name, a zero divisor, or an argument outside the
        ''' range checked for the arcsin, arccos or square root cases; otherwise it reports success
        ''' with the value.
        ''' </summary>
        Public Shared Function Evaluar(ByVal Texto As String,
                                       Optional ByVal Variables As List(Of VariablesStruct) = Nothing) As EvaluadorStruct

            Dim OReturn As New EvaluadorStruct

            ' Lowercasing makes upper-case letters reach the same variable slots and function
            ' entries as lower-case ones.
            Texto = Texto.ToLower

            '' Limpio el arreglo de piezas de la última evaluación.
            arList.Clear()

            '' Bandera para el nivel de la pieza.
            Dim Nivel As Integer = 0
            ' Level 0 is the outermost level; level marks and function names raise it.
            MaxNivel = 0

            '' Un número se arma con:
            ''      un entero sin signo
            ''      una parte fraccional
            ''      el divisor de la parte fraccional

            Dim Largo As Integer = Texto.Length

            ' For example, digits 1 and 2, the point, then 5 give Parte1 = 12, Parte2 = 5 and
            ' Parte3 = 10, so the piece holds 12 + 5 / 10 = 12.5.
            Dim Parte1 As Double = 0
            Dim Parte2 As Double = 0
            Dim Parte3 As Double = 1
            Dim bEncontrePunto As Boolean = False
            Dim bHayNúmero As Boolean = False


            ' The loop reads the text into pieces; any character that isn't a level mark, letter,
            ' digit, point or white space becomes an operator piece, except a minus read as a sign.
            For Iterador As Integer = 0 To Largo - 1 Step 1
                Dim cActual As Char = Texto.Chars(Iterador)

                ' Pieces read after this mark carry a higher level and are reduced before the
                ' pieces around them.
                If cActual = a.l.fv Then
                    Nivel += 1

                    If Nivel > MaxNivel Then MaxNivel = Nivel

                ElseIf cActual = a.l.fw Then

                    ' Neither level mark adds a piece; each only changes the level given to the
                    ' pieces read after it.
                    Nivel -= 1

                ElseIf cActual >= a.l.fx AndAlso cActual <= a.l.fy Then

                    '' Una letra sola es un puntero a una variable.
                    '' Tres letras seguidas son una función.

                    If Iterador < Largo - 1 Then

                        '' Si tengo más espacio a revisar...
                        Dim cSiguiente As Char = Texto.Chars(Iterador + 1)

                        ' A second letter starts a function name; past the end of the text the
                        ' third character is ChrW(0), so Chars never reads out of range.
                        If cSiguiente >= a.l.fx AndAlso cSiguiente <= a.l.fy Then
                            Dim Tercera As Char = If(Iterador + 2 < Largo, Texto.Chars(Iterador + 2), ChrW(0))
                            Dim v As Integer = 1

                            ' v counts the entries tried: a match at offset 0 leaves v = 1, a
                            ' match at offset 3 leaves v = 2, and with no match v ends at 15.
                            For jIterador As Integer = 0 To TamañoDerecho Step 3
                                If cActual = FuncionesMatemáticas.Chars(jIterador) _
                                    AndAlso cSiguiente = FuncionesMatemáticas.Chars(jIterador + 1) _
                                    AndAlso Tercera = FuncionesMatemáticas.Chars(jIterador + 2) _
                                Then
                                    Exit For
                                End If

                                v += 1
                            Next

                            ' 39 \ 3 + 1 is 14, so only the no-match value of 15 fails.
                            If v > TamañoDerecho \ 3 + 1 Then
                                OReturn.EvaluaciónCorrecta = False
                                Return OReturn
                            End If

                            ' The function sits at the current level and its operand one level
                            ' deeper, so the operand is fully reduced before the function reads
                            ' it.
                            Dim p1 As New Pieza(v, Nivel, a.l.fz)
                            arList.Add(p1)
                            Nivel += 1

                            If Nivel > MaxNivel Then MaxNivel = Nivel

                            ' With the loop's own step, this skips four characters: the three
                            ' letters and the one right after them, whose level comes from the
                            ' increment above.
                            Iterador += 3
                        Else

                            ' A letter followed by a non-letter is a variable; the Integer
                            ' argument selects the variable overload.
                            Dim p1 As New Pieza(Asc(cActual) - NúmeroA, Nivel)
                            arList.Add(p1)
                        End If
                    Else

                        Dim p1 As New Pieza(Asc(cActual) - NúmeroA, Nivel)
                        arList.Add(p1)
                    End If

                ElseIf cActual >= a.l.ga AndAlso cActual <= a.l.gb _
                    OrElse cActual = a.l.ey Then

                    '' Reviso si el valor es una parte del número.
                    If cActual = a.l.ey Then

                        '' El punto es un número.
                        bEncontrePunto = True
                    Else

                        If Not bEncontrePunto Then

                            '' Si no he encontrado el punto, estoy construyendo la parte entera.
                            Parte1 = Parte1 * 10 + Asc(cActual) - Cero
                        Else

                            '' Si ya he encontrado el punto, estoy construyendo la parte fraccional.
                            Parte2 = Parte2 * 10 + Asc(cActual) - Cero
                            ' Parte3 is multiplied by 10 for each fractional digit.
                            Parte3 = Parte3 * 10
                        End If
                    End If

                    ' The next character that is not part of a number, or the end of the text,
                    ' flushes the built value as a number piece.
                    bHayNúmero = True
                Else

                    '' La pieza que estoy revisando no es una parte del número.
                    '' Reviso si llevo un número entre manos.
                    If bHayNúmero Then
                        ' The number gets the level current when its ending character is read, not
                        ' when its first digit was read.
                        Dim pNúmero As New Pieza(Parte1 + Parte2 / Parte3, Nivel)
                        arList.Add(pNúmero)
                    End If

                    '' Esta validación siguiente es solo por seguridad, porque
                    '' no puedo llegar aquí sin tener una pila de operadores
                    '' y piezas previamente.
                    If Not Char.IsWhiteSpace(cActual) Then
                        ' An expression opening with an operator gets a leading 0, so a starting
                        ' minus reads as 0 minus what follows.
                        If arList.Count = 0 Then arList.Add(New Pieza(0.0, Nivel))

                        '' Lo mío ahora es cargar el operador
                        Dim p1 As New Pieza(cActual, Nivel)
                        ' A minus right after an operator or a function is a sign. It is loaded as
                        ' function 0, which negates the piece after it.
                        If cActual = a.l.gf AndAlso (arList.Item(arList.Count - 1).getTipo = TipoOperador OrElse arList.Item(arList.Count - 1).getTipo = TipoFunción) Then p1 = New Pieza(0, Nivel, a.l.fz)
                        arList.Add(p1)
                    End If

                    ' Cleared so that the next digit starts a fresh number.
                    Parte1 = 0 : Parte2 = 0 : Parte3 = 1 : bEncontrePunto = False : bHayNúmero = False

                End If

            Next

            '' Cargo cualquier número que me quedó pendiente.
            If bHayNúmero Then
                ' Text ending in a digit or point would otherwise lose its last number.
                Dim pNúmero As New Pieza(Parte1 + Parte2 / Parte3, Nivel)
                arList.Add(pNúmero)
            End If

            '' Levanto las variables.
            If Variables IsNot Nothing Then
                For Each ovar As VariablesStruct In Variables
                    ' Each passed value overwrites its letter's slot; letters not passed keep what
                    ' the slot held before.
                    Evaluaciones.Variables(Asc(Char.ToLower(ovar.Variable)) - NúmeroA) = ovar.Valor
                Next
            End If

            '' Procedo a evaluar las partes de la expresión.

            Dim Indice1 As Integer = 0
            Dim Indice2 As Integer = 0
            Dim Indice3 As Integer = 0
            ' Set before reduction; any failure below sets it back to False and returns.
            OReturn.EvaluaciónCorrecta = True
            Dim Total As Integer = arList.Count

            For Indice1 = 0 To Total - 1

                '' Limpiamos la bandera para cada parte
                arList.Item(Indice1).setEvaluado(False)

                If arList.Item(Indice1).getTipo = TipoVariable Then

                    '' Cargar la variable
                    arList.Item(Indice1).setAcumula(Evaluaciones.Variables(arList.Item(Indice1).getVariable))

                ElseIf arList.Item(Indice1).getTipo = TipoNúmero Then

                    '' Cargar el número
                    arList.Item(Indice1).setAcumula(arList.Item(Indice1).getNúmero)
                End If
            Next

            ' Reduces from the deepest level to 0, so an inner group finishes first and leaves its
            ' value in its leftmost piece.
            For Nivel = MaxNivel To 0 Step -1

                '' The order goes as follows: 1) Functions, then 2) Exponents, then 3) Multiplication and Division, 
                '' finally, 4) Addition and Subtraction
                ' Evaluating the functions first, right to left, so a sign reads the value of a
                ' function or sign that follows it.
                For Indice1 = Total - 1 To 0 Step -1

                    ' Right to left so that chained prefixes resolve inner-first: in 2*--3 the
                    ' second sign gives -3, and the first sign reads that and gives 3.
                    If arList.Item(Indice1).getNivel = Nivel AndAlso arList.Item(Indice1).getTipo = TipoFunción Then
                        Select Case arList.Item(Indice1).getFunción
                            ' The sign pushed for a minus after an operator or function negates
                            ' its operand.
                            Case 0
                                arList.Item(Indice1).setAcumula(-arList.Item(Indice1 + 1).getAcumula)
                            Case 1
                                arList.Item(Indice1).setAcumula(Math.Sin(arList.Item(Indice1 + 1).getAcumula))
                            Case 2
                                arList.Item(Indice1).setAcumula(Math.Sin(arList.Item(Indice1 + 1).getAcumula))
                            Case 3
                                arList.Item(Indice1).setAcumula(Math.Cos(arList.Item(Indice1 + 1).getAcumula))
                            Case 4
                                arList.Item(Indice1).setAcumula(Math.Tan(arList.Item(Indice1 + 1).getAcumula))
                            Case 5
                                ' Keeps a positive operand and negates anything else, giving its
                                ' magnitude.
                                If arList.Item(Indice1 + 1).getAcumula > 0 Then
                                    arList.Item(Indice1).setAcumula(arList.Item(Indice1 + 1).getAcumula)
                                Else
                                    arList.Item(Indice1).setAcumula(-arList.Item(Indice1 + 1).getAcumula)
                                End If
                            Case 6
                                If arList.Item(Indice1 + 1).getAcumula >= -1 AndAlso arList.Item(Indice1 + 1).getAcumula <= 1 Then
                                    arList.Item(Indice1).setAcumula(Math.Asin(arList.Item(Indice1 + 1).getAcumula))
                                Else

                                    '' La función arcsin no es definida fuera del intervalo [-1,1]
                                    OReturn.EvaluaciónCorrecta = False
                                    Return OReturn
                                End If
                            Case 7
                                If arList.Item(Indice1 + 1).getAcumula >= -1 AndAlso arList.Item(Indice1 + 1).getAcumula <= 1 Then
                                    arList.Item(Indice1).setAcumula(Math.Acos(arList.Item(Indice1 + 1).getAcumula))
                                Else

                                    '' La función arcos no es definida fuera del intervalo [-1,1]
                                    OReturn.EvaluaciónCorrecta = False
                                    Return OReturn
                                End If
                            Case 8
                                arList.Item(Indice1).setAcumula(Math.Atan(arList.Item(Indice1 + 1).getAcumula))
                            Case 9
                                arList.Item(Indice1).setAcumula(Math.Log(arList.Item(Indice1 + 1).getAcumula))
                            Case 10
                                arList.Item(Indice1).setAcumula(Math.Ceiling(arList.Item(Indice1 + 1).getAcumula))
                            Case 11
                                arList.Item(Indice1).setAcumula(Math.Exp(arList.Item(Indice1 + 1).getAcumula))
                            Case 12
                                If arList.Item(Indice1 + 1).getAcumula >= 0 Then
                                    arList.Item(Indice1).setAcumula(Math.Sqrt(arList.Item(Indice1 + 1).getAcumula))
                                Else

                                    '' La función Raíz cuadrada no es definida con un numerador negativo
                                    OReturn.EvaluaciónCorrecta = False
                                    Return OReturn
                                End If
                            ' For example, -8 gives -(8 ^ (1/3)) = -2, since ^ on a negative
                            ' Double with exponent 1/3 would give NaN.
                            Case 13
                                ' A negative argument takes the root of its magnitude, negated.
                                If arList.Item(Indice1 + 1).getAcumula < 0 Then
                                    arList.Item(Indice1).setAcumula(-((-arList.Item(Indice1 + 1).getAcumula) ^ (1 / 3)))
                                Else
                                    arList.Item(Indice1).setAcumula(arList.Item(Indice1 + 1).getAcumula ^ (1 / 3))
                                End If
                        End Select

                        ' Marking the operand consumed makes the operator searches step past it
                        ' and use the function's value instead.
                        arList.Item(Indice1 + 1).setEvaluado(True)
                    End If
                Next

                For Indice1 = 0 To Total - 1

                    ' Power runs left to right: 2, 3, 2 give (2 to the 3) to the 2 = 64, because
                    ' the second operator's left search skips the consumed 3 and lands on the
                    ' piece already holding 8.
                    If arList.Item(Indice1).getNivel = Nivel AndAlso arList.Item(Indice1).getTipo = TipoOperador AndAlso (arList.Item(Indice1).getOperador = a.l.gc) Then

                        ' Walks left past consumed pieces to the nearest live operand, which holds
                        ' any result folded into it earlier.
                        Indice2 = Indice1 - 1
                        Do While arList.Item(Indice2).isEvaluado
                            Indice2 -= 1
                        Loop

                        Indice3 = Indice1 + 1
                        Do While arList.Item(Indice3).isEvaluado
                            Indice3 += 1
                        Loop

                        ' The operator and its right operand are consumed, and the result stays in
                        ' the left operand.
                        arList.Item(Indice1).setEvaluado(True)
                        arList.Item(Indice3).setEvaluado(True)
                        arList.Item(Indice2).setAcumula(arList.Item(Indice2).getAcumula ^ arList.Item(Indice3).getAcumula)
                    End If
                Next

                '' Ahora evalúo los operadores * /
                For Indice1 = 0 To Total - 1

                    If arList.Item(Indice1).getNivel = Nivel AndAlso arList.Item(Indice1).getTipo = TipoOperador Then

                        If arList.Item(Indice1).getOperador = a.l.gd OrElse arList.Item(Indice1).getOperador = a.l.fb Then

                            Indice2 = Indice1 - 1
                            Do While arList.Item(Indice2).isEvaluado
                                Indice2 -= 1
                            Loop

                            Indice3 = Indice1 + 1
                            Do While arList.Item(Indice3).isEvaluado
                                Indice3 += 1
                            Loop

                            arList.Item(Indice1).setEvaluado(True)
                            arList.Item(Indice3).setEvaluado(True)

                            If arList.Item(Indice1).getOperador = a.l.gd Then
                                arList.Item(Indice2).setAcumula(arList.Item(Indice2).getAcumula * arList.Item(Indice3).getAcumula)
                            ElseIf arList.Item(Indice3).getAcumula <> 0 Then
                                arList.Item(Indice2).setAcumula(arList.Item(Indice2).getAcumula / arList.Item(Indice3).getAcumula)
                            Else

                                '' La expresión tuvo una división entre cero
                                OReturn.EvaluaciónCorrecta = False
                                Return OReturn
                            End If
                        End If
                    End If
                Next

                '' Ahora evalúo los operadores + -
                For Indice1 = 0 To Total - 1

                    ' For example, 2+3*4 on one level gives pieces 2, +, 3, *, 4. The multiply
                    ' pass stores 12 in the 3 and consumes the 4, and then this pass adds 2 and 12
                    ' into the first piece, giving 14.
                    If arList.Item(Indice1).getNivel = Nivel AndAlso arList.Item(Indice1).getTipo = TipoOperador Then

                        If arList.Item(Indice1).getOperador = a.l.ge OrElse arList.Item(Indice1).getOperador = a.l.gf Then
                            Indice2 = Indice1 - 1
                            ' Keeps the left search from starting before the first piece.
                            If Indice2 = -1 Then Indice2 = 0

                            Do While arList.Item(Indice2).isEvaluado
                                Indice2 -= 1
                            Loop

                            Indice3 = Indice1 + 1
                            Do While arList.Item(Indice3).isEvaluado
                                Indice3 += 1
                            Loop

                            arList.Item(Indice1).setEvaluado(True)
                            arList.Item(Indice3).setEvaluado(True)
                            If arList.Item(Indice1).getOperador = a.l.ge Then
                                arList.Item(Indice2).setAcumula(arList.Item(Indice2).getAcumula + arList.Item(Indice3).getAcumula)
                            Else
                                arList.Item(Indice2).setAcumula(arList.Item(Indice2).getAcumula - arList.Item(Indice3).getAcumula)
                            End If
                        End If
                    End If
                Next
            Next

            ' Every fold lands on the leftmost live piece, so after level 0 the first piece holds
            ' the whole value.
            OReturn.Resultado = arList.Item(0).getAcumula

            Return OReturn

        End Function

    End Class
End Namespace
