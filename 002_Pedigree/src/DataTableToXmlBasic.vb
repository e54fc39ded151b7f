Option Strict On
Option Explicit On

Imports System.IO
Imports System.Data


Module DataTableToXmlBasic

    ''' <summary>
    ''' The caller's own table is renamed to Transacties before writing and keeps that name
    ''' afterwards; WriteXml uses it as each row's element name.
    ''' </summary>
    Public Sub WriteDataTableToXml(dt As DataTable, xmlPath As String, Optional includeSchema As Boolean = False)
        If dt Is Nothing Then Throw New ArgumentNullException(NameOf(dt))
        If String.IsNullOrWhiteSpace(xmlPath) Then Throw New ArgumentException("xmlPath is leeg.")

        Dim dir = IO.Path.GetDirectoryName(xmlPath)
        If Not String.IsNullOrEmpty(dir) AndAlso Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
        ' Zet de naam, voor het schema en de data.
        ' Element-namen worden auto-geëscaped; héél rare header-namen kunnen problemen geven.
        dt.TableName = "Transacties"
        ' Optioneel schema wegschrijven (naam gelijk aan data, .xsd)
        If includeSchema Then
            ' The schema goes beside the data with the same base name, so data.xml gives data.xsd.
            Using fs As New FileStream(Path.ChangeExtension(xmlPath, ".xsd"), FileMode.Create, FileAccess.Write)
                dt.WriteXmlSchema(fs)
            End Using
        End If

        Dim mode = If(includeSchema, XmlWriteMode.WriteSchema, XmlWriteMode.IgnoreSchema)

        dt.WriteXml(xmlPath, mode)
    End Sub

End Module
