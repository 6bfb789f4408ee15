' Stand-in for the few System.Data.OleDb members that 001 TerminalInstaller calls (not part of the
' product). The Jet Excel provider it names does not exist under Mono, so this reads the workbook
' named by "Data Source=" with ExcelDataReader (HDR=Yes: the first row names the columns; IMEX=1:
' every cell is text, an empty cell is DBNull) and runs the given SELECT on one sheet:
'   SELECT [DISTINCT] * | col, [col] FROM [Sheet$] [WHERE filter]
' The filter goes to DataView.RowFilter, which takes the same =, <>, LIKE '%x%', AND and [col].
' Compiled into the program (see TerminalInstaller.vbproj).
Imports System.IO
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Private mDataSource As String
        Friend Sheets As DataSet

        Public Sub New(ByVal ConnectionString As String)
            mDataSource = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        End Sub

        Public Sub Open()
            Sheets = New DataSet()
            Using MyStream As New FileStream(mDataSource, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using MyReader As IExcelDataReader = ExcelReaderFactory.CreateReader(MyStream)
                    Do
                        Dim MyTable As DataTable = Sheets.Tables.Add(MyReader.Name)
                        If MyReader.Read() Then
                            For i As Integer = 0 To MyReader.FieldCount - 1
                                Dim Name As String = Convert.ToString(MyReader.GetValue(i))
                                MyTable.Columns.Add(If(Name = "", "F" & (i + 1), Name), GetType(String))
                            Next
                            While MyReader.Read()
                                Dim MyRow As DataRow = MyTable.NewRow()
                                For i As Integer = 0 To MyTable.Columns.Count - 1
                                    Dim Value As Object = MyReader.GetValue(i)
                                    If Value IsNot Nothing AndAlso Convert.ToString(Value) <> "" Then MyRow(i) = Convert.ToString(Value)
                                Next
                                MyTable.Rows.Add(MyRow)
                            End While
                        End If
                    Loop While MyReader.NextResult()
                End Using
            End Using
        End Sub

        Public Sub Close()
            Sheets = Nothing
        End Sub

    End Class

    Public Class OleDbDataAdapter

        Private Shared ReadOnly SelectPattern As New Regex("^\s*SELECT\s+(?<distinct>DISTINCT\s+)?(?<columns>.+?)\s+FROM\s+\[(?<sheet>[^\]]+)\$\](\s+WHERE\s+(?<where>.+?))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private mQuery As String
        Private mConnection As OleDbConnection

        Public Sub New(ByVal Query As String, ByVal Connection As OleDbConnection)
            mQuery = Query
            mConnection = Connection
        End Sub

        Public Function Fill(ByVal MyDataSet As DataSet, ByVal TableName As String) As Integer
            Dim MyMatch As Match = SelectPattern.Match(mQuery)
            If Not MyMatch.Success Then Throw New InvalidOperationException("Unsupported query: " & mQuery)
            Dim Sheet As DataTable = mConnection.Sheets.Tables(MyMatch.Groups("sheet").Value)
            If Sheet Is Nothing Then Throw New InvalidOperationException("No sheet " & MyMatch.Groups("sheet").Value)
            Dim MyView As New DataView(Sheet)
            If MyMatch.Groups("where").Success Then MyView.RowFilter = MyMatch.Groups("where").Value
            Dim Columns As String = MyMatch.Groups("columns").Value.Trim()
            Dim Result As DataTable
            If Columns = "*" Then
                Result = MyView.ToTable(TableName, MyMatch.Groups("distinct").Success)
            Else
                Dim Names As String() = Columns.Split(","c).Select(Function(c) c.Trim().Trim("["c, "]"c)).ToArray()
                Result = MyView.ToTable(TableName, MyMatch.Groups("distinct").Success, Names)
            End If
            MyDataSet.Tables.Add(Result)
            Return Result.Rows.Count
        End Function

    End Class

End Namespace
