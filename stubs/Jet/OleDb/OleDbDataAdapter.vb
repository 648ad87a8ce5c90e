' Stand-in for System.Data.OleDb's data adapter: Fill and Update through its OleDbCommands (the base
' DbDataAdapter does the row work), and Fill(DataSet, ADODB recordset, table) appending the recordset's rows.
' Compiled into each module that uses it, as Friend types.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Friend Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        ''' <summary>Appends the recordset's rows to srcTable, adding the columns it lacks (no key).</summary>
        Public Overloads Function Fill(dataSet As DataSet, ADODBRecordSet As Object, srcTable As String) As Integer
            Dim quelle = DirectCast(ADODBRecordSet, ADODB.Recordset).Daten.Copy()
            quelle.TableName = srcTable
            quelle.Constraints.Clear()
            quelle.PrimaryKey = Nothing
            For Each c As DataColumn In quelle.Columns
                c.ReadOnly = False
                c.AllowDBNull = True
                c.AutoIncrement = False
            Next
            dataSet.Merge(quelle, False, MissingSchemaAction.Add)
            Return quelle.Rows.Count
        End Function
    End Class

End Namespace
