Imports System.Data.Odbc

Public Enum AccessVersion
    Version_2010
End Enum

''' <summary>
''' One query on the Access file, loaded into ds and dt, and written back through a command
''' builder. It talks ODBC with the Access driver's connection string.
''' </summary>
Public Class ADO_NET_ACCESS

    Public ds As New DataSet
    Public dt As DataTable
    Public nTables As Integer
    Public nRecords As Integer
    Public ErrorAdapter As String = ""
    Public ErrorWrite As String = ""

    Private da As OdbcDataAdapter
    Private cb As OdbcCommandBuilder
    ' rows renumbered by EnlargeID or NormalID, in the order WriteData must write them
    Private rowsRenumbered() As DataRow

    Public Sub New(ByVal strPath As String, ByVal strQuery As String, ByVal version As AccessVersion)
        Dim conn As New OdbcConnection("Driver={Microsoft Access Driver (*.mdb, *.accdb)};Dbq=" & strPath)
        da = New OdbcDataAdapter(strQuery, conn)
        cb = New OdbcCommandBuilder(da)
        Try
            da.Fill(ds)
            nTables = ds.Tables.Count
            dt = ds.Tables(0)
            nRecords = dt.Rows.Count
        Catch ex As Exception
            nTables = 0
            ErrorAdapter = ex.Message
        End Try
    End Sub

    ' ---------------------------------------------------------------------
    ' writes dt back; the rows written, or -1 with ErrorWrite set
    Public Function WriteData() As Integer
        Try
            Dim nRows As Integer = 0
            If rowsRenumbered IsNot Nothing Then nRows = da.Update(rowsRenumbered)
            rowsRenumbered = Nothing
            Return nRows + da.Update(dt)
        Catch ex As Exception
            ErrorWrite = ex.Message
            Return -1
        End Try
    End Function

    Public Sub DeleteAll()
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            If dt.Rows(i).RowState <> DataRowState.Deleted Then dt.Rows(i).Delete()
        Next
    End Sub

    ' ---------------------------------------------------------------------
    ' multiplies the numbers in the column by 10, so a row can be numbered between two others;
    ' the largest is written first, so no two rows hold one number at once
    Public Sub EnlargeID(ByVal nColumn As Integer)
        Dim rows() As DataRow = dt.Select("", dt.Columns(nColumn).ColumnName & " DESC")
        For Each row As DataRow In rows
            row(nColumn) = row(nColumn) * 10
        Next
        rowsRenumbered = rows
    End Sub

    ' ---------------------------------------------------------------------
    ' numbers the rows 1, 2, 3... in their present order, written from the first on
    Public Sub NormalID(ByVal nColumn As Integer)
        Dim rows As New List(Of DataRow)
        For Each row As DataRow In dt.Rows
            If row.RowState <> DataRowState.Deleted Then
                rows.Add(row)
                row(nColumn) = rows.Count
            End If
        Next
        rowsRenumbered = rows.ToArray
    End Sub

End Class
