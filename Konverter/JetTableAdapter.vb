Option Strict Off
Option Explicit On

'''<summary>
'''Base class of the TableAdapters (the DataSet designer's TableAdapter BaseClass): the Jet connection,
'''Fill through the adapter's SELECT, Update through an INSERT and a DELETE command with ? parameters.
'''</summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JetTableAdapter
    Inherits Global.System.ComponentModel.Component

    ''' <summary>
    ''' Once created, this one connection object is shared by every command that FillTable and
    ''' UpdateTable build.
    ''' </summary>
    Private _connection As Global.System.Data.OleDb.OleDbConnection

    ''' <summary>
    ''' When True, which is the default, FillTable empties the table first, so rows are replaced
    ''' rather than appended to the ones already there.
    ''' </summary>
    Public Property ClearBeforeFill() As Boolean = true

    Friend ReadOnly Property Connection() As Global.System.Data.OleDb.OleDbConnection
        Get
            If (Me._connection Is Nothing) Then
                Me._connection = New Global.System.Data.OleDb.OleDbConnection()
            End If
            Return Me._connection
        End Get
    End Property

    ''' <summary>
    ''' Each call builds a new adapter around selectText on the shared connection. Fill opens a
    ''' closed connection itself and closes it again afterwards, and returns the number of rows it
    ''' added.
    ''' </summary>
    Protected Function FillTable(ByVal dataTable As Global.System.Data.DataTable, ByVal selectText As String) As Integer
        Dim adapter As New Global.System.Data.OleDb.OleDbDataAdapter(New Global.System.Data.OleDb.OleDbCommand(selectText, Me.Connection))
        If (Me.ClearBeforeFill = true) Then
            dataTable.Clear
        End If
        Return adapter.Fill(dataTable)
    End Function

    ''' <summary>
    ''' Only an INSERT and a DELETE command are set, so the table passed in may hold only added or
    ''' deleted rows. Update needs an UpdateCommand for a modified row.
    ''' </summary>
    Protected Function UpdateTable(ByVal dataTable As Global.System.Data.DataTable, ByVal tableName As String, ByVal key As String, ByVal ParamArray columns() As String) As Integer
        Dim adapter As New Global.System.Data.OleDb.OleDbDataAdapter()
        ' A row is deleted by the Original version of its key column, read as an Integer. Table
        ' and column names are wrapped in backquotes.
        adapter.DeleteCommand = New Global.System.Data.OleDb.OleDbCommand("DELETE FROM `" & tableName & "` WHERE (`" & key & "` = ?)", Me.Connection)
        adapter.DeleteCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_" & key, Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), key, Global.System.Data.DataRowVersion.Original, false, Nothing))
        ' For example, columns "Name" and "Ort" give INSERT INTO `T` (`Name`, `Ort`) VALUES (?,
        ' ?). OleDb binds ? by position, so the parameters below are added in the same order as
        ' the column list.
        adapter.InsertCommand = New Global.System.Data.OleDb.OleDbCommand("INSERT INTO `" & tableName & "` (`" & String.Join("`, `", columns) & "`) VALUES (" & String.Join(", ", Global.System.Linq.Enumerable.Repeat("?", columns.Length)) & ")", Me.Connection)
        For Each column As String In columns
            ' Each value comes from the source column of the same name. It uses the Variant type
            ' with size 0, so the provider takes the type from the value.
            adapter.InsertCommand.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter(column, Global.System.Data.OleDb.OleDbType.[Variant], 0, column))
        Next
        Return adapter.Update(dataTable)
    End Function
End Class
