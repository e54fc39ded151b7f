Option Explicit On
Option Strict Off

Imports System.Data
Imports System.Globalization

Imports Newtonsoft          ' = Json.NET (NuGet: Newtonsoft.Json)
Imports Newtonsoft.Json      ' JsonSerializerSettings, JsonConverter, JsonWriter/Reader, Formatting

Module DataTableToJson_Newtonsoft
    ''' <summary>
    ''' Serialiseert een DataTable naar een JSON-array met objecten:
    ''' [
    '''   {"col1": "waarde", "col2": 123, ...},
    '''   {...}
    ''' ]
    ''' </summary>
    ''' <param name="dt">De bron-DataTable.</param>
    ''' <param name="compact">True (default) voor compacte JSON; False voor ingesprongen (indent).</param>
    Public Function DataTableToJson(dt As DataTable, Optional compact As Boolean = True) As String
        If dt Is Nothing Then Throw New ArgumentNullException(NameOf(dt))

        ' Null cells are written as null rather than dropped, so every object carries every
        ' column.
        Dim settings As New JsonSerializerSettings() With {
            .NullValueHandling = NullValueHandling.Include,
            .DateFormatString = "yyyy-MM-ddTHH:mm:ss.fff",
            .Culture = CultureInfo.InvariantCulture
        }
        ' Dates use invariant culture with milliseconds and no offset, e.g.
        ' 2024-03-05T14:07:09.250.
        Dim fmt As Formatting = If(compact, Formatting.None, Formatting.Indented)

        ' Converteer naar JSON met Newtonsoft:
        Return JsonConvert.SerializeObject(dt, fmt, settings)
    End Function

End Module
