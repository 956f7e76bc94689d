Namespace Filtros.Bancos
    ' Filtros: Documentos.vb nombra sin clase los textos ocultos ML_xxxx de My.Resources.Resources;
    ' los que el recurso tiene se leen de él, los que no tiene devuelven su propio nombre.
    Partial Public Class Documentos
        ''' <summary>
        ''' The only text in this class that comes from the resource file. The getter reads
        ''' My.Resources.Resources.ML_0000 on every access and keeps no copy, so it always returns
        ''' whatever that resource holds when Documentos asks for it.
        ''' </summary>
        Private Shared ReadOnly Property ML_0000 As String
            Get
                ' The strongly typed My.Resources property exists only while the resource file has
                ' the key ML_0000, so this line compiles only as long as that key stays in the
                ' file.
                Return My.Resources.Resources.ML_0000
            End Get
        End Property
        ''' <summary>
        ''' From here on, each getter returns a literal equal to its own property name. Documentos
        ''' therefore gets the key itself, for example "ML_0012", and that text is the same under
        ''' any UI culture.
        ''' </summary>
        Private Shared ReadOnly Property ML_0012 As String
            Get
                ' Nothing checks that a literal matches its property name. If the two drift apart,
                ' Documentos would show a different key from the one its code names.
                Return "ML_0012"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0112 As String
            Get
                Return "ML_0112"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0140 As String
            Get
                Return "ML_0140"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0145 As String
            Get
                Return "ML_0145"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0146 As String
            Get
                Return "ML_0146"
            End Get
        End Property
        ''' <summary>
        ''' Because these are Private Shared, only code of Documentos can reach them, from any of
        ''' its partial files, and no instance is needed.
        ''' </summary>
        Private Shared ReadOnly Property ML_0324 As String
            Get
                Return "ML_0324"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0333 As String
            Get
                Return "ML_0333"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0334 As String
            Get
                Return "ML_0334"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0358 As String
            Get
                Return "ML_0358"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0398 As String
            Get
                Return "ML_0398"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0399 As String
            Get
                Return "ML_0399"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0436 As String
            Get
                Return "ML_0436"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0442 As String
            Get
                Return "ML_0442"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0451 As String
            Get
                Return "ML_0451"
            End Get
        End Property
        ''' <summary>
        ''' Each of these is a constant string, so a comparison against it is a plain text
        ''' comparison with the key name and never depends on loaded resources.
        ''' </summary>
        Private Shared ReadOnly Property ML_0490 As String
            Get
                Return "ML_0490"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0509 As String
            Get
                Return "ML_0509"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0537 As String
            Get
                Return "ML_0537"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0543 As String
            Get
                Return "ML_0543"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0762 As String
            Get
                Return "ML_0762"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0834 As String
            Get
                Return "ML_0834"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0878 As String
            Get
                Return "ML_0878"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0965 As String
            Get
                Return "ML_0965"
            End Get
        End Property
        ''' <summary>
        ''' ML_0974 to ML_0988 form an unbroken run of fifteen consecutive keys. Each one returns
        ''' its own name, like the others that have no resource.
        ''' </summary>
        Private Shared ReadOnly Property ML_0974 As String
            Get
                Return "ML_0974"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0975 As String
            Get
                Return "ML_0975"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0976 As String
            Get
                Return "ML_0976"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0977 As String
            Get
                Return "ML_0977"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0978 As String
            Get
                Return "ML_0978"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0979 As String
            Get
                Return "ML_0979"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0980 As String
            Get
                Return "ML_0980"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0981 As String
            Get
                Return "ML_0981"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0982 As String
            Get
                Return "ML_0982"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0983 As String
            Get
                Return "ML_0983"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0984 As String
            Get
                Return "ML_0984"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0985 As String
            Get
                Return "ML_0985"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0986 As String
            Get
                Return "ML_0986"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0987 As String
            Get
                Return "ML_0987"
            End Get
        End Property
        Private Shared ReadOnly Property ML_0988 As String
            Get
                ' This is the last property of the run. Every property here except ML_0000 returns
                ' a fixed literal, so none of them can return Nothing at run time.
                Return "ML_0988"
            End Get
        End Property
    End Class
End Namespace
