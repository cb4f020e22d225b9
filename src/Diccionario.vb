' Loads Spanish-to-target-language word pairs from the database once and translates single words
' with them. Idioma picks the target column; at 1 or below nothing is loaded and every word comes
' back unchanged. Each lookup stores its word in a field that the FindAll predicate reads, so
' lookups share that state.
Imports Variables

Public Module Diccionario
    'instancio la clase traducir
    Public Traduccion As New Traducir

End Module


Public Class Traducir
    Private PalabrasTraducidas As New List(Of Traduccion)
    Private PalabraABuscar As String

    ''' <summary>
    ''' Devuelvo la traducción para la palabra pasada como parámetro (siempre idioma español)
    ''' En el caso de que no exista la propia palabra no estuera traducida
    ''' </summary>
    ''' <param name="PalabraATraducir">Palabra a traducir</param>
    ''' <returns>Devuelve la palabra Traduccida</returns>
    Public Function Palabra(ByVal PalabraATraducir As String) As String
        Dim PalabrasEncontradas As List(Of Traduccion)
        If Idioma <= 1 Then Return (PalabraATraducir)
        PalabraABuscar = PalabraATraducir
        ' Scans the whole list; if a Spanish word appears more than once, the first row loaded
        ' wins.
        PalabrasEncontradas = PalabrasTraducidas.FindAll(AddressOf FindID_Palabra)
        If PalabrasEncontradas.Count = 0 Then Return (PalabraATraducir)
        Return (PalabrasEncontradas(0).IdiomaX)
    End Function
#Region "Load Idioma*"
    Public Sub New()
        Me.CargarIdioma()
    End Sub
    Private Sub CargarIdioma()
        Dim ds As DataSet
        Dim Sql As String

        ' Any failure leaves the list empty or partly filled, and missing words are then returned
        ' untranslated.
        Try
            If Idioma > 1 Then
                ' With Idioma = 3, column i3 becomes idiomaX beside i1 as espanol.
                Sql = "Select id, i1 as espanol, i" & Idioma & " as idiomaX from idiomas_traducciones"
                ds = New Conexiones.cls_conexion().Ds(Sql, "idioma")
                For Each row As DataRow In ds.Tables("idioma").Rows
                    PalabrasTraducidas.Add(New Traduccion(row("id"), row("espanol"), row("idiomaX")))
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Function FindID_Palabra(ByVal fc As Traduccion) As Boolean
        ' Exact match against the word Palabra stored just before calling FindAll.
        If fc.Espanol = PalabraABuscar Then Return True
        Return False
    End Function
#Region "Clase Traduccion"
    ''' <summary>
    ''' One loaded row: its id, the Spanish word and its translation.
    ''' </summary>
    Private Class Traduccion
        Private _Id As Long
        Public Property Id() As Long
            Get
                Return _Id
            End Get
            Set(ByVal value As Long)
                _Id = value
            End Set
        End Property

        Private _Espanol As String
        Public Property Espanol() As String
            Get
                Return _Espanol
            End Get
            Set(ByVal value As String)
                _Espanol = value
            End Set
        End Property

        Private _IdiomaX As String
        Public Property IdiomaX() As String
            Get
                Return _IdiomaX
            End Get
            Set(ByVal value As String)
                _IdiomaX = value
            End Set
        End Property

        Public Sub New(ByVal New_id As Long, ByVal New_Español As String, ByVal New_IdiomaX As String)
            Me.Id = New_id
            Me.Espanol = New_Español
            Me.IdiomaX = New_IdiomaX
        End Sub
    End Class
#End Region
End Class
