' Módulo de valores compartidos del programa: el idioma elegido (1 = español).
Namespace Global.Variables
    Public Module Variables
        Public Idioma As Integer
    End Module
End Namespace
