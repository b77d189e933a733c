Imports System.IO
Imports AutoCompleteBindingProblem
Imports Xunit

Public Class ReadCsvTests

    <Fact>
    Public Sub ReadsTypedColumnsAndRows()
        ' The temp directory is passed with any trailing "/" removed; the test data file is
        ' written into that same directory.
        Dim FilePath As String = Path.GetTempPath().TrimEnd("/"c)
        ' The file is tab-separated: the first row names the columns, the second gives each
        ' column's .NET type name, and the last two rows are data.
        File.WriteAllText(Path.Combine(FilePath, "ReadCsvTests.txt"),
            "Term" & vbTab & "Count" & vbCrLf & "String" & vbTab & "Int32" & vbCrLf &
            "concept" & vbTab & "3" & vbCrLf & "meaning" & vbTab & "5" & vbCrLf)

        Dim Table As DataTable = New ValbeLix.SemanticStyledTextForPasting().Read_CSV("ReadCsvTests.txt", FilePath)

        Assert.Equal({"Term", "Count"}, Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        ' The "Int32" type row must turn the Count column into Integer rather than leaving it as
        ' String.
        Assert.Equal({GetType(String), GetType(Integer)}, Table.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType))
        Assert.Equal(2, Table.Rows.Count)
        ' Neither header row counts as data, so index 1 is the second data row, "meaning".
        Assert.Equal("meaning", Table.Rows(1)("Term"))
        ' The boxed Integer 5 is compared with the cell, so the cell must hold an Integer, not the
        ' text "5".
        Assert.Equal(5, Table.Rows(1)("Count"))
    End Sub

    <Fact>
    Public Sub MissingFileThrows()
        Assert.Throws(Of FileNotFoundException)(Function() New ValbeLix.SemanticStyledTextForPasting().Read_CSV("Missing.txt", Path.GetTempPath().TrimEnd("/"c)))
    End Sub

End Class
