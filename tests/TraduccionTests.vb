' Idioma y la cadena de conexión son compartidos: todas las pruebas van en esta clase.
Public Class TraduccionTests
    ' Crea una base temporal desde el esquema con filas (i1, i2) y devuelve su cadena de conexión.
    Private Shared Function Base(ParamArray Filas As String()) As String
        ' GetTempFileName creates an empty file, so every call gives the test its own fresh SQLite
        ' database.
        Dim Cadena = "Data Source=" & IO.Path.GetTempFileName()
        Using cn As New SqliteConnection(Cadena)
            cn.Open()
            Dim cmd = cn.CreateCommand()
            ' The schema script is read from the working directory and runs as one command.
            cmd.CommandText = IO.File.ReadAllText("idiomas_traducciones.sql")
            cmd.ExecuteNonQuery()
            cmd.CommandText = "insert into idiomas_traducciones (i1, i2) values ($i1, $i2)"
            ' Filas is read in pairs: ("Hola", "Hello", "Gato", "Cat") inserts two rows.
            For i = 0 To Filas.Length - 1 Step 2
                ' The command is reused, so parameters must be cleared before being added again.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("$i1", Filas(i))
                cmd.Parameters.AddWithValue("$i2", Filas(i + 1))
                cmd.ExecuteNonQuery()
            Next
        End Using
        Return Cadena
    End Function

    <Fact>
    Public Sub TraduceLasFrasesDeLaTabla()
        Conexiones.cls_conexion.CadenaConexion = Base("Hola", "Hello", "Gato", "Cat")
        Variables.Idioma = 2
        Assert.Equal("Hello", Diccionario.Traduccion.Palabra("Hola"))
        Assert.Equal("Cat", Diccionario.Traduccion.Palabra("Gato"))
        ' A phrase that is not in the table is expected back unchanged.
        Assert.Equal("Perro", Diccionario.Traduccion.Palabra("Perro"))
    End Sub

    <Fact>
    Public Sub ReglasDeLaTraduccion()
        ' Both rows share i1 "Hola", and the test expects the first one, "Hello".
        Conexiones.cls_conexion.CadenaConexion = Base("Hola", "Hello", "Hola", "Hi")
        Variables.Idioma = 1
        Assert.Equal("Hola", New Traducir().Palabra("Hola"))
        Variables.Idioma = 2
        Assert.Equal("Hello", New Traducir().Palabra("Hola"))
        ' The directory does not exist, so the database cannot be opened, and the input is
        ' expected back.
        Conexiones.cls_conexion.CadenaConexion = "Data Source=" & IO.Path.Combine(IO.Path.GetTempPath(), "no-existe", "x.db")
        Assert.Equal("Hola", New Traducir().Palabra("Hola"))
    End Sub
End Class
