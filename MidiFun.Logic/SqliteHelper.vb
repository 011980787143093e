' Stores and reads CodeItem records in a SQLite file under the local application data folder,
' through one async connection opened in the constructor. The constructor makes sure the CodeItem
' table exists before any query runs. Callers page through saved rows with GetMineCodes, using
' GetMineCodesCount for the total, and save or delete items by id.
Imports System.IO
Imports MidiFun.Logic.DataHelper
Imports SQLite

Public Class SqliteHelper
    Dim con As SQLiteAsyncConnection
    Public Sub New(dbfilename As String)
        Dim dbPath = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), dbfilename)
        con = New SQLiteAsyncConnection(dbPath, SQLiteOpenFlags.ReadWrite Or SQLiteOpenFlags.Create Or SQLiteOpenFlags.SharedCache, True)
        Try
            ' The table is created only when CodeItem is not yet mapped; creation is waited for, so
            ' the first query finds the table, and its errors are dropped.
            If Not con.TableMappings.Any(Function(m) m.MappedType.Name = GetType(CodeItem).Name) Then
                con.CreateTableAsync(GetType(CodeItem)).Wait()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Async Function GetMineCodes(Optional page As Integer = 1, Optional pageSize As Integer = 20) As Task(Of List(Of CodeItem))
        ' Pages start at 1: page 3 with pageSize 20 gives offset 40, so rows 41 to 60 are
        ' returned.
        Dim offset = (page - 1) * pageSize
        Dim list = Await con.QueryAsync(Of CodeItem)($"select * from [MineCodes] order by pubtime desc limit {pageSize} offset {offset}")
        ' Pages are cut newest first, so page 1 holds the newest rows.
        Return list.OrderByDescending(Function(i) i.pubtime).ToList
    End Function

    Public Async Function GetMineCodesCount() As Task(Of Integer)
        Return Await con.Table(Of CodeItem).CountAsync
    End Function

    Public Async Function GetMineCode(id As Integer) As Task(Of CodeItem)
        Return Await con.Table(Of CodeItem).Where(Function(i) i.id = id).FirstOrDefaultAsync
    End Function

    ''' <summary>
    ''' A blank id goes straight to insert; otherwise a row with that id is updated, or the item is
    ''' inserted if none exists. Returns the row count the library reports.
    ''' </summary>
    Public Async Function SaveCodeToMine(item As CodeItem) As Task(Of Integer)
        If String.IsNullOrWhiteSpace(item.id) Then
            Return Await con.InsertAsync(item)
        Else
            Dim exist = Await con.Table(Of CodeItem).Where(Function(i) i.id Is item.id).CountAsync
            If exist > 0 Then
                Return Await con.UpdateAsync(item)
            Else
                Return Await con.InsertAsync(item)
            End If
        End If
    End Function

    Public Async Function DeleteCodeFromMine(item As CodeItem) As Task(Of Integer)
        ' An item with a blank id is treated as never saved, so nothing is deleted and 0 is
        ' returned.
        If String.IsNullOrWhiteSpace(item.id) Then Return 0
        Return Await con.DeleteAsync(item)
    End Function
End Class
