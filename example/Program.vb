' Ejemplo: Example <idioma> <frase>... imprime la traducción de cada frase.
Module Program
    Sub Main(args As String())
        Variables.Idioma = CInt(args(0))
        For Each Frase In args.Skip(1)
            Console.WriteLine(Traductor.Diccionario.Traduccion.Palabra(Frase))
        Next
    End Sub
End Module
