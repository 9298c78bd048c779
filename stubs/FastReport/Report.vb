' Stand-in for FastReport .NET's Report, a report designer and print engine that no registry here
' serves. The designer and the printer are not rebuilt. A layout is a text file: a line
' "DataSource: <name>", then a line "Field: <column>" for each field placed on it. Design() saves
' such a layout naming the registered data source and all its columns; Prepare() fills the loaded
' layout with one block a row; PrintPrepared() stands in for the printer and writes the prepared
' pages to a file beside the layout with the extension .prn.
Public Class Report
    Public Property FileName As String = ""
    Private SourceName As String = ""
    Private ReadOnly Fields As New List(Of String)
    Private ReadOnly Sources As New Dictionary(Of String, ReportDataSource)
    Private ReadOnly Pages As New List(Of String)

    Public Sub Load(ByVal path As String)
        FileName = path
        Fields.Clear()
        For Each line As String In File.ReadAllLines(path)
            If line.StartsWith("DataSource: ") Then SourceName = line.Substring(12)
            If line.StartsWith("Field: ") Then Fields.Add(line.Substring(7))
        Next
    End Sub

    Public Sub RegisterData(ByVal data As DataSet, ByVal name As String)
        Sources(name) = New ReportDataSource(data.Tables(name))
    End Sub

    Public Function GetDataSource(ByVal name As String) As ReportDataSource
        Return Sources(name)
    End Function

    ''' <summary>Fills the layout's fields from its data source, one block a row.</summary>
    Public Function Prepare(ByVal append As Boolean) As Boolean
        If Not append Then Pages.Clear()
        If Not Sources.ContainsKey(SourceName) OrElse Not Sources(SourceName).Enabled Then Return False
        For Each row As DataRow In Sources(SourceName).Table.Rows
            Dim page As New Text.StringBuilder
            For Each field As String In Fields
                ' A field the data lacks prints empty, as the label's query has no VyberOD/VyberDO.
                page.AppendLine(field & ": " & If(row.Table.Columns.Contains(field), Convert.ToString(row(field)), ""))
            Next
            Pages.Add(page.ToString())
        Next
        Return True
    End Function

    ''' <summary>Saves the layout with every column of the first registered data source placed on it.</summary>
    Public Sub Design()
        Dim source As KeyValuePair(Of String, ReportDataSource) = Sources.First()
        Dim layout As New List(Of String) From {"DataSource: " & source.Key}
        For Each column As DataColumn In source.Value.Table.Columns
            layout.Add("Field: " & column.ColumnName)
        Next
        File.WriteAllLines(FileName, layout)
    End Sub

    Public Sub PrintPrepared()
        File.WriteAllText(Path.ChangeExtension(FileName, ".prn"), String.Join(vbFormFeed, Pages))
    End Sub
End Class

Public Class ReportDataSource
    Public Property Enabled As Boolean
    Friend ReadOnly Table As DataTable

    Friend Sub New(ByVal table As DataTable)
        Me.Table = table
    End Sub
End Class
