Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("TerminplanerDataSet")>  _
Partial Public Class TerminplanerDataSet
    Inherits Global.System.Data.DataSet

    Private tableTermine As TermineDataTable
    Private tableTerminarten As TerminartenDataTable
    Private tablePersonen As PersonenDataTable
    Private tableKategorie As KategorieDataTable
    Private tableGebuchtals As GebuchtalsDataTable
    Private tableEinstellungen As EinstellungenDataTable
    Private tableAufgaben As AufgabenDataTable
    Private tableAdressen As AdressenDataTable
    Private tableFeiertage As FeiertageDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property Termine() As TermineDataTable
        Get
            Return Me.tableTermine
        End Get
    End Property

    Public ReadOnly Property Terminarten() As TerminartenDataTable
        Get
            Return Me.tableTerminarten
        End Get
    End Property

    Public ReadOnly Property Personen() As PersonenDataTable
        Get
            Return Me.tablePersonen
        End Get
    End Property

    Public ReadOnly Property Kategorie() As KategorieDataTable
        Get
            Return Me.tableKategorie
        End Get
    End Property

    Public ReadOnly Property Gebuchtals() As GebuchtalsDataTable
        Get
            Return Me.tableGebuchtals
        End Get
    End Property

    Public ReadOnly Property Einstellungen() As EinstellungenDataTable
        Get
            Return Me.tableEinstellungen
        End Get
    End Property

    Public ReadOnly Property Aufgaben() As AufgabenDataTable
        Get
            Return Me.tableAufgaben
        End Get
    End Property

    Public ReadOnly Property Adressen() As AdressenDataTable
        Get
            Return Me.tableAdressen
        End Get
    End Property

    Public ReadOnly Property Feiertage() As FeiertageDataTable
        Get
            Return Me.tableFeiertage
        End Get
    End Property

    Private Sub InitClass()
        Me.DataSetName = "TerminplanerDataSet"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/TerminplanerDataSet.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTermine = New TermineDataTable()
        MyBase.Tables.Add(Me.tableTermine)
        Me.tableTerminarten = New TerminartenDataTable()
        MyBase.Tables.Add(Me.tableTerminarten)
        Me.tablePersonen = New PersonenDataTable()
        MyBase.Tables.Add(Me.tablePersonen)
        Me.tableKategorie = New KategorieDataTable()
        MyBase.Tables.Add(Me.tableKategorie)
        Me.tableGebuchtals = New GebuchtalsDataTable()
        MyBase.Tables.Add(Me.tableGebuchtals)
        Me.tableEinstellungen = New EinstellungenDataTable()
        MyBase.Tables.Add(Me.tableEinstellungen)
        Me.tableAufgaben = New AufgabenDataTable()
        MyBase.Tables.Add(Me.tableAufgaben)
        Me.tableAdressen = New AdressenDataTable()
        MyBase.Tables.Add(Me.tableAdressen)
        Me.tableFeiertage = New FeiertageDataTable()
        MyBase.Tables.Add(Me.tableFeiertage)
    End Sub

    Partial Public Class TermineDataTable
        Inherits Global.System.Data.TypedTableBase(Of TermineRow)


        Public Sub New()
            MyBase.New
            Me.TableName = "Termine"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            MyBase.Columns.Add("ID", GetType(Integer))
            MyBase.Columns.Add("Uhrzeitvon", GetType(Date))
            MyBase.Columns.Add("Uhrzeitbis", GetType(Date))
            MyBase.Columns.Add("Was", GetType(String))
            MyBase.Columns.Add("Info", GetType(String))
            MyBase.Columns.Add("AlleTage", GetType(Boolean))
            MyBase.Columns.Add("Datakey", GetType(Date))
            MyBase.Columns.Add("Wer", GetType(String))
            MyBase.Columns.Add("Erinnerung", GetType(Date))
            MyBase.Columns.Add("RecID", GetType(String))
            MyBase.Columns.Add("RecByte", GetType(Byte()))
            MyBase.Columns.Add("Alarm", GetType(Boolean))
            MyBase.Columns.Add("Alarmint", GetType(Integer))
            MyBase.Columns.Add("AlarmUni", GetType(Integer))
            MyBase.Columns.Add("NumByte", GetType(Byte()))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TermineRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TermineRow)
        End Function
    End Class

    Partial Public Class TermineRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class TerminartenDataTable
        Inherits Global.System.Data.TypedTableBase(Of TerminartenRow)

        Friend columnArt As Global.System.Data.DataColumn
        Friend columnColor As Global.System.Data.DataColumn
        Friend columnDauer As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Terminarten"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnArt = MyBase.Columns.Add("Art", GetType(String))
            Me.columnColor = MyBase.Columns.Add("Color", GetType(Integer))
            Me.columnDauer = MyBase.Columns.Add("Dauer", GetType(Integer))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TerminartenRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TerminartenRow)
        End Function
    End Class

    Partial Public Class TerminartenRow
        Inherits Global.System.Data.DataRow

        Private tableTerminarten As TerminartenDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTerminarten = CType(Me.Table,TerminartenDataTable)
        End Sub

        Public Property Art() As String
            Get
                Try 
                    Return CType(Me(Me.tableTerminarten.columnArt),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Art' in table 'Terminarten' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTerminarten.columnArt) = value
            End Set
        End Property

        Public Property Color() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTerminarten.columnColor),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Color' in table 'Terminarten' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTerminarten.columnColor) = value
            End Set
        End Property

        Public Property Dauer() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTerminarten.columnDauer),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Dauer' in table 'Terminarten' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTerminarten.columnDauer) = value
            End Set
        End Property
    End Class

    Partial Public Class PersonenDataTable
        Inherits Global.System.Data.TypedTableBase(Of PersonenRow)


        Public Sub New()
            MyBase.New
            Me.TableName = "Personen"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            MyBase.Columns.Add("ID", GetType(Integer))
            MyBase.Columns.Add("Key", GetType(String))
            MyBase.Columns.Add("Person", GetType(String))
            MyBase.Columns.Add("E-Mail", GetType(String))
            MyBase.Columns.Add("sichtbar", GetType(Boolean))
            MyBase.Columns.Add("Allander", GetType(Byte()))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PersonenRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PersonenRow)
        End Function
    End Class

    Partial Public Class PersonenRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class KategorieDataTable
        Inherits Global.System.Data.TypedTableBase(Of KategorieRow)

        Friend columnKategorie As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Kategorie"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnKategorie = MyBase.Columns.Add("Kategorie", GetType(String))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New KategorieRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(KategorieRow)
        End Function
    End Class

    Partial Public Class KategorieRow
        Inherits Global.System.Data.DataRow

        Private tableKategorie As KategorieDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableKategorie = CType(Me.Table,KategorieDataTable)
        End Sub

        Public Property Kategorie() As String
            Get
                Try 
                    Return CType(Me(Me.tableKategorie.columnKategorie),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Kategorie' in table 'Kategorie' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableKategorie.columnKategorie) = value
            End Set
        End Property
    End Class

    Partial Public Class GebuchtalsDataTable
        Inherits Global.System.Data.TypedTableBase(Of GebuchtalsRow)

        Friend columngebucht As Global.System.Data.DataColumn
        Friend columnfarbe As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Gebuchtals"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            MyBase.Columns.Add("ID", GetType(Integer))
            Me.columngebucht = MyBase.Columns.Add("gebucht", GetType(String))
            Me.columnfarbe = MyBase.Columns.Add("farbe", GetType(Integer))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New GebuchtalsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(GebuchtalsRow)
        End Function
    End Class

    Partial Public Class GebuchtalsRow
        Inherits Global.System.Data.DataRow

        Private tableGebuchtals As GebuchtalsDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableGebuchtals = CType(Me.Table,GebuchtalsDataTable)
        End Sub

        Public Property gebucht() As String
            Get
                Try 
                    Return CType(Me(Me.tableGebuchtals.columngebucht),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'gebucht' in table 'Gebuchtals' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGebuchtals.columngebucht) = value
            End Set
        End Property

        Public Property farbe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableGebuchtals.columnfarbe),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'farbe' in table 'Gebuchtals' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableGebuchtals.columnfarbe) = value
            End Set
        End Property
    End Class

    Partial Public Class EinstellungenDataTable
        Inherits Global.System.Data.TypedTableBase(Of EinstellungenRow)

        Friend columnintervall As Global.System.Data.DataColumn
        Friend columnstart As Global.System.Data.DataColumn
        Friend columnstunden As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Einstellungen"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnintervall = MyBase.Columns.Add("intervall", GetType(String))
            Me.columnstart = MyBase.Columns.Add("start", GetType(String))
            Me.columnstunden = MyBase.Columns.Add("stunden", GetType(String))
            MyBase.Columns.Add("groupfarbe", GetType(String))
            MyBase.Columns.Add("alledaten", GetType(Byte()))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EinstellungenRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EinstellungenRow)
        End Function
    End Class

    Partial Public Class EinstellungenRow
        Inherits Global.System.Data.DataRow

        Private tableEinstellungen As EinstellungenDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEinstellungen = CType(Me.Table,EinstellungenDataTable)
        End Sub

        Public Property intervall() As String
            Get
                Try 
                    Return CType(Me(Me.tableEinstellungen.columnintervall),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'intervall' in table 'Einstellungen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEinstellungen.columnintervall) = value
            End Set
        End Property

        Public Property start() As String
            Get
                Try 
                    Return CType(Me(Me.tableEinstellungen.columnstart),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'start' in table 'Einstellungen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEinstellungen.columnstart) = value
            End Set
        End Property

        Public Property stunden() As String
            Get
                Try 
                    Return CType(Me(Me.tableEinstellungen.columnstunden),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stunden' in table 'Einstellungen' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEinstellungen.columnstunden) = value
            End Set
        End Property
    End Class

    Partial Public Class AufgabenDataTable
        Inherits Global.System.Data.TypedTableBase(Of AufgabenRow)


        Public Sub New()
            MyBase.New
            Me.TableName = "Aufgaben"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            MyBase.Columns.Add("ID", GetType(Integer))
            MyBase.Columns.Add("Date", GetType(Date))
            MyBase.Columns.Add("Notiz", GetType(String))
            MyBase.Columns.Add("Owner", GetType(String))
            MyBase.Columns.Add("Alles", GetType(Byte()))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AufgabenRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AufgabenRow)
        End Function
    End Class

    Partial Public Class AufgabenRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class AdressenDataTable
        Inherits Global.System.Data.TypedTableBase(Of AdressenRow)


        Public Sub New()
            MyBase.New
            Me.TableName = "Adressen"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            MyBase.Columns.Add("ID", GetType(Integer))
            MyBase.Columns.Add("Bemerkung", GetType(String))
            MyBase.Columns.Add("Anrede", GetType(String))
            MyBase.Columns.Add("Firma", GetType(String))
            MyBase.Columns.Add("Vorname", GetType(String))
            MyBase.Columns.Add("Nachname", GetType(String))
            MyBase.Columns.Add("Strasse", GetType(String))
            MyBase.Columns.Add("PLZOrt", GetType(String))
            MyBase.Columns.Add("Ort", GetType(String))
            MyBase.Columns.Add("TelefonZentrale", GetType(String))
            MyBase.Columns.Add("TelefonDurchwahl", GetType(String))
            MyBase.Columns.Add("Mobil", GetType(String))
            MyBase.Columns.Add("Kontonummer", GetType(String))
            MyBase.Columns.Add("Bank", GetType(String))
            MyBase.Columns.Add("EMail", GetType(String))
            MyBase.Columns.Add("Anlagedatum", GetType(Date))
            MyBase.Columns.Add("WWWAdresse", GetType(String))
            MyBase.Columns.Add("Rubrik", GetType(String))
            MyBase.Columns.Add("KDNR", GetType(String))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AdressenRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AdressenRow)
        End Function
    End Class

    Partial Public Class AdressenRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class FeiertageDataTable
        Inherits Global.System.Data.TypedTableBase(Of FeiertageRow)

        Friend columnDatum As Global.System.Data.DataColumn
        Friend columnWas As Global.System.Data.DataColumn
        Friend columnFarbe As Global.System.Data.DataColumn
        Friend columnTage As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Feiertage"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            Me.columnDatum = MyBase.Columns.Add("Datum", GetType(Date))
            Me.columnWas = MyBase.Columns.Add("Was", GetType(String))
            Me.columnFarbe = MyBase.Columns.Add("Farbe", GetType(Integer))
            Me.columnTage = MyBase.Columns.Add("Tage", GetType(Integer))
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FeiertageRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FeiertageRow)
        End Function
    End Class

    Partial Public Class FeiertageRow
        Inherits Global.System.Data.DataRow

        Private tableFeiertage As FeiertageDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFeiertage = CType(Me.Table,FeiertageDataTable)
        End Sub

        Public Property Datum() As Date
            Get
                Try 
                    Return CType(Me(Me.tableFeiertage.columnDatum),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Datum' in table 'Feiertage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFeiertage.columnDatum) = value
            End Set
        End Property

        Public Property Was() As String
            Get
                Try 
                    Return CType(Me(Me.tableFeiertage.columnWas),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Was' in table 'Feiertage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFeiertage.columnWas) = value
            End Set
        End Property

        Public Property Farbe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFeiertage.columnFarbe),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Farbe' in table 'Feiertage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFeiertage.columnFarbe) = value
            End Set
        End Property

        Public Property Tage() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFeiertage.columnTage),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Tage' in table 'Feiertage' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFeiertage.columnTage) = value
            End Set
        End Property
    End Class
End Class

Namespace TerminplanerDataSetTableAdapters

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class TermineTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSet.TermineDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Uhrzeitvon`, `Uhrzeitbis`, `Was`, `Info`, `AlleTage`, `Datakey`, `Wer`, `Erinnerung`, `RecID`, `RecByte`, `Alarm`, `Alarmint`, `AlarmUni`, `NumByte` FROM `Termine`")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class TerminartenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSet.TerminartenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Art`, `Color`, `Dauer` FROM `Terminarten`")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class PersonenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSet.PersonenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Key`, `Person`, `E-Mail`, `sichtbar`, `Allander` FROM `Personen`")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class KategorieTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSet.KategorieDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Kategorie` FROM `Kategorie`")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class GebuchtalsTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSet.GebuchtalsDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `gebucht`, `farbe` FROM `Gebuchtals`")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class EinstellungenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSet.EinstellungenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `intervall`, `start`, `stunden`, `groupfarbe`, `alledaten` FROM `Einstellungen`")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class AufgabenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSet.AufgabenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Date`, `Notiz`, `Owner`, `Alles` FROM `Aufgaben`")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class AdressenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSet.AdressenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Bemerkung`, `Anrede`, `Firma`, `Vorname`, `Nachname`, `Strasse`, `PLZOrt`, `Ort`, `TelefonZentrale`, `TelefonDurchwahl`, `Mobil`, `Kontonummer`, `Bank`, `EMail`, `Anlagedatum`, `WWWAdresse`, `Rubrik`, `KDNR` FROM `Adressen`")
        End Function
    End Class

    '''<summary>
    '''TableAdapterManager is used to coordinate TableAdapters in the dataset to enable Hierarchical Update scenarios
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class TableAdapterManager
        Inherits Global.System.ComponentModel.Component

        Public Property UpdateOrder() As UpdateOrderOption

        Public Property BackupDataSetBeforeUpdate() As Boolean

        Public Property AdressenTableAdapter() As AdressenTableAdapter

        Public Property AufgabenTableAdapter() As AufgabenTableAdapter

        Public Property EinstellungenTableAdapter() As EinstellungenTableAdapter

        Public Property GebuchtalsTableAdapter() As GebuchtalsTableAdapter

        Public Property KategorieTableAdapter() As KategorieTableAdapter

        Public Property PersonenTableAdapter() As PersonenTableAdapter

        Public Property TerminartenTableAdapter() As TerminartenTableAdapter

        Public Property TermineTableAdapter() As TermineTableAdapter

        '''<summary>
        '''Update Order Option
        '''</summary>
        Public Enum UpdateOrderOption
            InsertUpdateDelete = 0
            UpdateInsertDelete = 1
        End Enum
    End Class
End Namespace
