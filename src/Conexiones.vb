' Clase de conexión del programa: ejecuta la SQL dada sobre la base SQLite.
Namespace Global.Conexiones
    Public Class cls_conexion
        Public Shared CadenaConexion As String = "Data Source=traductor.db"

        Public Function Ds(ByVal Sql As String, ByVal Tabla As String) As DataSet
            Dim Datos As New DataSet
            Using cn As New Microsoft.Data.Sqlite.SqliteConnection(CadenaConexion)
                cn.Open()
                Using cmd = cn.CreateCommand()
                    cmd.CommandText = Sql
                    Datos.Tables.Add(Tabla).Load(cmd.ExecuteReader())
                End Using
            End Using
            Return Datos
        End Function
    End Class
End Namespace
