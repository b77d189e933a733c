Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Script.Services
Imports System.IO
Imports System.Reflection
Imports System.Data.SqlClient


Namespace ValbeLix
''' <summary>
''' This namespace must match the Namespace values in the message contracts of the WSDL client, or
''' their body elements will not bind to this service.
''' </summary>
<WebService(Namespace:="http://textservices.example")> _
<WebServiceBinding(ConformsTo:=WsiProfiles.BasicProfile1_1)> _
<System.Web.Script.Services.ScriptService()> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class SemanticStyledTextForPasting
    Inherits System.Web.Services.WebService

#Region "Code for CSV Files and Web Service"

    Dim PageErrorCount As Integer = 0
    Dim SemanticPasteOptionsTable As New DataTable("SemanticPasteOptionsTable")
    Dim SemanticPasteOptions As New DataTable("SemanticPasteOptions")
    Dim TableData(,) As String = {{"concept", "meaning", "ISO 1087", "concept"}, {"general concept", "meaning", "ISO 1087", "general concept"}, {"individual concept", "meaning", "ISO1087", "individual concept"}}

#End Region

#Region " Web Service Default Method "

    <WebMethod()> _
    Public Function HelloWorld() As String
        Return "Text from 'Hello World'."
    End Function

#End Region

#Region "Code for AutoCompleteArray1"

    <WebMethod()> _
    Public Function GetSemanticPasteOptions(ByVal SemanticCommunityNo As Integer, ByVal SpeechCommunityNo As Integer, ByVal StartsWithText As String) As Object()

        Dim MyCommand10b As String = "Select * from SemanticPasteAutoComplete ( " & SemanticCommunityNo.ToString & ", " & SpeechCommunityNo.ToString & ", '" & StartsWithText & "' ) ;"

        '  Obtain data for SemanticPasteOptions Data Table 
        SemanticPasteOptionsTable.Columns.Add("IdentifierTextStyled", GetType(String))    ' Semantic Paste Options as style tagged text
        SemanticPasteOptionsTable.Columns.Add("SubjectField", GetType(String))  ' Subject Field 
        SemanticPasteOptionsTable.Columns.Add("ContextConcept", GetType(String)) '  Context Concept
        SemanticPasteOptionsTable.Columns.Add("IdentifierTextPlain", GetType(String))   ' Semantic Paste Options as plain text

        ' CsvRowNo runs 1 to 3 while TableData is indexed from 0, so a row added to TableData is
        ' ignored until this bound changes.
        For CsvRowNo As Integer = 1 To 3
            SemanticPasteOptionsTable.Rows.Add(TableData(CsvRowNo - 1, 0), TableData(CsvRowNo - 1, 1), TableData(CsvRowNo - 1, 2), TableData(CsvRowNo - 1, 3))
        Next

        Dim FileName As String
        FileName = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase)
        FileName = FileName.Replace("/", "\")
        FileName = FileName.Substring(6)  ' Remove the file:
        FileName = FileName.Substring(0, FileName.Length - 4)   'remove the last /bin

        ' Both sides carry %, so this is a contains match, not a starts-with match. For example,
        ' "general" matches one row, "con" matches all three, and an empty string matches
        ' everything. Single quotes are doubled so the filter expression stays well formed, and
        ' wildcards and opening brackets in the text are bracketed so they match themselves.
        Dim ConstraintValue As String = "IdentifierTextPlain Like  '%" & Replace(Replace(Replace(Replace(StartsWithText, "'", "''"), "[", "[[]"), "%", "[%]"), "*", "[*]") & "%'"
        Dim ConstraintSort As String = "IdentifierTextPlain"

        Dim FoundRows() As DataRow = SemanticPasteOptionsTable.Select(ConstraintValue, ConstraintSort)
        ' CopyToDataTable throws on an empty row set. Clone keeps the schema with no rows, so the
        ' loop below adds nothing and an empty array is returned.
        If FoundRows.Length > 0 Then
            SemanticPasteOptions = FoundRows.CopyToDataTable()
        Else
            SemanticPasteOptions = SemanticPasteOptionsTable.Clone()
        End If


        Dim AutoCompleteArray1 As New List(Of String)()
        For Each myDataRow As DataRow In SemanticPasteOptions.Rows  ' for each term in the dictionary alphabetical list
            ' Joins columns 0 to 2 with five spaces, for example "concept     meaning     ISO
            ' 1087". The plain-text column is used only for matching.
            Dim ListItemText As String = myDataRow(0) + "     " + myDataRow(1) + "     " + myDataRow(2)
            ListItemText = ListItemText.Replace("[", "\u005B")
            ListItemText = ListItemText.Replace("]", "\u005D")
            ListItemText = ListItemText.Replace("{", "\u007B")
            ListItemText = ListItemText.Replace("}", "\u007D")
            ListItemText = ListItemText.Replace("""", "\""")
            AutoCompleteArray1.Add(ListItemText)
        Next myDataRow

        ' Each string is wrapped in an anonymous object with a single property named o.
        Return AutoCompleteArray1.Select(Function(o) New With {o}).ToArray()

    End Function

#End Region

#Region "Read_CSV To Datatable"

    Function Read_CSV(ByVal FileName As String, ByVal FilePath As String) As DataTable
        ' Return a Data Table
        Dim DataFile_FullName As String = FilePath & "\" & FileName
        Dim srReader As StreamReader
        Dim myDataTable As New DataTable("MyTable")
        Dim myDataColumn As DataColumn
        Dim myDataRow As DataRow

        Dim ColumnNames() As String
        Dim DataTypes() As String
        Dim Data() As String

        ' A missing file throws here, outside both Try blocks, so the caller receives the
        ' exception.
        srReader = New StreamReader(DataFile_FullName)
        Try

            'Reads a line from text file
            ColumnNames = srReader.ReadLine.Split(CChar(vbTab))
            DataTypes = srReader.ReadLine.Split(CChar(vbTab))

            For i As Integer = 0 To ColumnNames.Length - 1
                myDataColumn = New DataColumn()

                Dim CurrentDataType As String = "System." + DataTypes(i)
                myDataColumn.DataType = Type.GetType(CurrentDataType)
                myDataColumn.ColumnName = ColumnNames(i)
                myDataTable.Columns.Add(myDataColumn)
            Next

        Catch exp As Exception
            ' The first Finally is empty, so the reader must be closed here, before the message box,
            ' which throws where no one can see it.
            srReader.Close()
            MsgBox("Error Adding Columns to DataTable: " & exp.Message)
            Return New DataTable("Empty")
        Finally

        End Try

        Try

            ' For each row of data
            '------------------------ 
            While srReader.Peek() <> -1
                'Reads a line from text file
                ' Splits the line
                Data = srReader.ReadLine.Split(CChar(vbTab))
                myDataRow = myDataTable.NewRow

                For i As Integer = 0 To Data.Length - 1
                    myDataRow(i) = Data(i)
                Next


                myDataTable.Rows.Add(myDataRow)
            End While
        Catch exp As Exception
            MsgBox("Error Adding Rows to DataTable: " & exp.Message)
            Return New DataTable("Empty")
        Finally
            srReader.Close()
        End Try

        Return myDataTable

    End Function

#End Region

End Class
End Namespace
