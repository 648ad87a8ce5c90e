Option Strict Off
Option Explicit On

Partial Public Class TerminplanerDataSetNeu
    Inherits Global.System.Data.DataSet

    Private tableTermine As TermineDataTable
    Private tablePersonen As PersonenDataTable
    Private tableEinstellungen As EinstellungenDataTable
    Private tableAdressen As AdressenDataTable
    Private tableAufgaben As AufgabenDataTable
    Private tableKategorie As KategorieDataTable
    Private tableGebuchtals As GebuchtalsDataTable
    Private tableTerminarten As TerminartenDataTable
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

    Public ReadOnly Property Personen() As PersonenDataTable
        Get
            Return Me.tablePersonen
        End Get
    End Property

    Public ReadOnly Property Einstellungen() As EinstellungenDataTable
        Get
            Return Me.tableEinstellungen
        End Get
    End Property

    Public ReadOnly Property Adressen() As AdressenDataTable
        Get
            Return Me.tableAdressen
        End Get
    End Property

    Public ReadOnly Property Aufgaben() As AufgabenDataTable
        Get
            Return Me.tableAufgaben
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

    Public ReadOnly Property Terminarten() As TerminartenDataTable
        Get
            Return Me.tableTerminarten
        End Get
    End Property

    Public ReadOnly Property Feiertage() As FeiertageDataTable
        Get
            Return Me.tableFeiertage
        End Get
    End Property

    Private Sub InitClass()
        Me.DataSetName = "TerminplanerDataSetNeu"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/TerminplanerDataSetNeu.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTermine = New TermineDataTable()
        MyBase.Tables.Add(Me.tableTermine)
        Me.tablePersonen = New PersonenDataTable()
        MyBase.Tables.Add(Me.tablePersonen)
        Me.tableEinstellungen = New EinstellungenDataTable()
        MyBase.Tables.Add(Me.tableEinstellungen)
        Me.tableAdressen = New AdressenDataTable()
        MyBase.Tables.Add(Me.tableAdressen)
        Me.tableAufgaben = New AufgabenDataTable()
        MyBase.Tables.Add(Me.tableAufgaben)
        Me.tableKategorie = New KategorieDataTable()
        MyBase.Tables.Add(Me.tableKategorie)
        Me.tableGebuchtals = New GebuchtalsDataTable()
        MyBase.Tables.Add(Me.tableGebuchtals)
        Me.tableTerminarten = New TerminartenDataTable()
        MyBase.Tables.Add(Me.tableTerminarten)
        Me.tableFeiertage = New FeiertageDataTable()
        MyBase.Tables.Add(Me.tableFeiertage)
    End Sub
    
    Partial Public Class TermineDataTable
        Inherits Global.System.Data.TypedTableBase(Of TermineRow)
        
        Private columnNummer As Global.System.Data.DataColumn
        
        Private columnAlleTage As Global.System.Data.DataColumn
        
        Private columnInfo As Global.System.Data.DataColumn
        
        Private columnUhrzeitbis As Global.System.Data.DataColumn
        
        Private columnUhrzeitvon As Global.System.Data.DataColumn
        
        Private columnBetreff As Global.System.Data.DataColumn
        
        Private columnWer As Global.System.Data.DataColumn
        
        Private columnOrt As Global.System.Data.DataColumn
        
        Private columnDatakey As Global.System.Data.DataColumn
        
        Private columnReminderInfo As Global.System.Data.DataColumn
        
        Private columnTerminart As Global.System.Data.DataColumn
        
        Private columnStrasse As Global.System.Data.DataColumn
        
        Private columnFirma As Global.System.Data.DataColumn
        
        Private columnTelefon As Global.System.Data.DataColumn
        
        Private columnvonAngelegt As Global.System.Data.DataColumn
        
        Private columnTerminStatus As Global.System.Data.DataColumn
        
        Private columnGoogleID As Global.System.Data.DataColumn
        
        Private columnRecurrenceInfo As Global.System.Data.DataColumn
        
        Private columnTerminTyp As Global.System.Data.DataColumn
        
        Private columnErledigt As Global.System.Data.DataColumn
        
        Private columnResourceIDs As Global.System.Data.DataColumn
        
        Private columnEventType As Global.System.Data.DataColumn
        
        Private columnETag As Global.System.Data.DataColumn
        
        Public Sub New()
            MyBase.New
            Me.TableName = "Termine"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TermineRowChanging As TermineRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TermineRowChanged As TermineRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TermineRowDeleting As TermineRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TermineRowDeleted As TermineRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddTermineRow(ByVal row As TermineRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddTermineRow( _
                    ByVal AlleTage As Boolean,  _
                    ByVal Info As String,  _
                    ByVal Uhrzeitbis As Date,  _
                    ByVal Uhrzeitvon As Date,  _
                    ByVal Betreff As String,  _
                    ByVal Wer As Integer,  _
                    ByVal Ort As String,  _
                    ByVal Datakey As Date,  _
                    ByVal ReminderInfo As String,  _
                    ByVal Terminart As Integer,  _
                    ByVal Strasse As String,  _
                    ByVal Firma As String,  _
                    ByVal Telefon As String,  _
                    ByVal vonAngelegt As Integer,  _
                    ByVal TerminStatus As Integer,  _
                    ByVal GoogleID As String,  _
                    ByVal RecurrenceInfo As String,  _
                    ByVal TerminTyp As Integer,  _
                    ByVal Erledigt As Boolean,  _
                    ByVal ResourceIDs As String,  _
                    ByVal EventType As Integer,  _
                    ByVal ETag As String) As TermineRow
            Dim rowTermineRow As TermineRow = CType(Me.NewRow,TermineRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, AlleTage, Info, Uhrzeitbis, Uhrzeitvon, Betreff, Wer, Ort, Datakey, ReminderInfo, Terminart, Strasse, Firma, Telefon, vonAngelegt, TerminStatus, GoogleID, RecurrenceInfo, TerminTyp, Erledigt, ResourceIDs, EventType, ETag}
            rowTermineRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTermineRow)
            Return rowTermineRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByNummer(ByVal Nummer As Integer) As TermineRow
            Return CType(Me.Rows.Find(New Object() {Nummer}),TermineRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TermineDataTable = CType(MyBase.Clone,TermineDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TermineDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnNummer = MyBase.Columns("Nummer")
            Me.columnAlleTage = MyBase.Columns("AlleTage")
            Me.columnInfo = MyBase.Columns("Info")
            Me.columnUhrzeitbis = MyBase.Columns("Uhrzeitbis")
            Me.columnUhrzeitvon = MyBase.Columns("Uhrzeitvon")
            Me.columnBetreff = MyBase.Columns("Betreff")
            Me.columnWer = MyBase.Columns("Wer")
            Me.columnOrt = MyBase.Columns("Ort")
            Me.columnDatakey = MyBase.Columns("Datakey")
            Me.columnReminderInfo = MyBase.Columns("ReminderInfo")
            Me.columnTerminart = MyBase.Columns("Terminart")
            Me.columnStrasse = MyBase.Columns("Strasse")
            Me.columnFirma = MyBase.Columns("Firma")
            Me.columnTelefon = MyBase.Columns("Telefon")
            Me.columnvonAngelegt = MyBase.Columns("vonAngelegt")
            Me.columnTerminStatus = MyBase.Columns("TerminStatus")
            Me.columnGoogleID = MyBase.Columns("GoogleID")
            Me.columnRecurrenceInfo = MyBase.Columns("RecurrenceInfo")
            Me.columnTerminTyp = MyBase.Columns("TerminTyp")
            Me.columnErledigt = MyBase.Columns("Erledigt")
            Me.columnResourceIDs = MyBase.Columns("ResourceIDs")
            Me.columnEventType = MyBase.Columns("EventType")
            Me.columnETag = MyBase.Columns("ETag")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnNummer = New Global.System.Data.DataColumn("Nummer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNummer)
            Me.columnAlleTage = New Global.System.Data.DataColumn("AlleTage", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlleTage)
            Me.columnInfo = New Global.System.Data.DataColumn("Info", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInfo)
            Me.columnUhrzeitbis = New Global.System.Data.DataColumn("Uhrzeitbis", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUhrzeitbis)
            Me.columnUhrzeitvon = New Global.System.Data.DataColumn("Uhrzeitvon", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUhrzeitvon)
            Me.columnBetreff = New Global.System.Data.DataColumn("Betreff", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBetreff)
            Me.columnWer = New Global.System.Data.DataColumn("Wer", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWer)
            Me.columnOrt = New Global.System.Data.DataColumn("Ort", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrt)
            Me.columnDatakey = New Global.System.Data.DataColumn("Datakey", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatakey)
            Me.columnReminderInfo = New Global.System.Data.DataColumn("ReminderInfo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReminderInfo)
            Me.columnTerminart = New Global.System.Data.DataColumn("Terminart", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTerminart)
            Me.columnStrasse = New Global.System.Data.DataColumn("Strasse", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStrasse)
            Me.columnFirma = New Global.System.Data.DataColumn("Firma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFirma)
            Me.columnTelefon = New Global.System.Data.DataColumn("Telefon", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelefon)
            Me.columnvonAngelegt = New Global.System.Data.DataColumn("vonAngelegt", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvonAngelegt)
            Me.columnTerminStatus = New Global.System.Data.DataColumn("TerminStatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTerminStatus)
            Me.columnGoogleID = New Global.System.Data.DataColumn("GoogleID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGoogleID)
            Me.columnRecurrenceInfo = New Global.System.Data.DataColumn("RecurrenceInfo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecurrenceInfo)
            Me.columnTerminTyp = New Global.System.Data.DataColumn("TerminTyp", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTerminTyp)
            Me.columnErledigt = New Global.System.Data.DataColumn("Erledigt", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnErledigt)
            Me.columnResourceIDs = New Global.System.Data.DataColumn("ResourceIDs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnResourceIDs)
            Me.columnEventType = New Global.System.Data.DataColumn("EventType", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEventType)
            Me.columnETag = New Global.System.Data.DataColumn("ETag", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnETag)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnNummer}, true))
            Me.columnNummer.AutoIncrement = true
            Me.columnNummer.AutoIncrementSeed = -1
            Me.columnNummer.AutoIncrementStep = -1
            Me.columnNummer.AllowDBNull = false
            Me.columnNummer.Unique = true
            Me.columnInfo.MaxLength = 536870910
            Me.columnBetreff.MaxLength = 255
            Me.columnOrt.MaxLength = 255
            Me.columnReminderInfo.MaxLength = 536870910
            Me.columnStrasse.MaxLength = 255
            Me.columnFirma.MaxLength = 255
            Me.columnTelefon.MaxLength = 255
            Me.columnGoogleID.MaxLength = 255
            Me.columnRecurrenceInfo.MaxLength = 536870910
            Me.columnResourceIDs.MaxLength = 255
            Me.columnETag.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewTermineRow() As TermineRow
            Return CType(Me.NewRow,TermineRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TermineRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TermineRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TermineRowChangedEvent) Is Nothing) Then
                RaiseEvent TermineRowChanged(Me, New TermineRowChangeEvent(CType(e.Row,TermineRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TermineRowChangingEvent) Is Nothing) Then
                RaiseEvent TermineRowChanging(Me, New TermineRowChangeEvent(CType(e.Row,TermineRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TermineRowDeletedEvent) Is Nothing) Then
                RaiseEvent TermineRowDeleted(Me, New TermineRowChangeEvent(CType(e.Row,TermineRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TermineRowDeletingEvent) Is Nothing) Then
                RaiseEvent TermineRowDeleting(Me, New TermineRowChangeEvent(CType(e.Row,TermineRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveTermineRow(ByVal row As TermineRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As TerminplanerDataSetNeu = New TerminplanerDataSetNeu()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TermineDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class PersonenDataTable
        Inherits Global.System.Data.TypedTableBase(Of PersonenRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnKategorie As Global.System.Data.DataColumn
        
        Private columnPerson As Global.System.Data.DataColumn
        
        Private columnsichtbar As Global.System.Data.DataColumn
        
        Private columnFarbe As Global.System.Data.DataColumn
        
        Private columnFoto As Global.System.Data.DataColumn
        
        Private columngesperrt As Global.System.Data.DataColumn
        
        Private columnimurlaupsplaner As Global.System.Data.DataColumn
        
        Private columnGoogleSyn As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Personen"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property KategorieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKategorie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property PersonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPerson
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property sichtbarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsichtbar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property FarbeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFarbe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property FotoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFoto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property gesperrtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngesperrt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property imurlaupsplanerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimurlaupsplaner
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property GoogleSynColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGoogleSyn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PersonenRow
            Get
                Return CType(Me.Rows(index),PersonenRow)
            End Get
        End Property
        
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PersonenDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnKategorie = MyBase.Columns("Kategorie")
            Me.columnPerson = MyBase.Columns("Person")
            Me.columnsichtbar = MyBase.Columns("sichtbar")
            Me.columnFarbe = MyBase.Columns("Farbe")
            Me.columnFoto = MyBase.Columns("Foto")
            Me.columngesperrt = MyBase.Columns("gesperrt")
            Me.columnimurlaupsplaner = MyBase.Columns("imurlaupsplaner")
            Me.columnGoogleSyn = MyBase.Columns("GoogleSyn")
        End Sub

        Private Sub InitClass()
            Me.columnID = MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnKategorie = MyBase.Columns.Add("Kategorie", GetType(Integer))
            Me.columnPerson = MyBase.Columns.Add("Person", GetType(String))
            Me.columnsichtbar = MyBase.Columns.Add("sichtbar", GetType(Boolean))
            Me.columnFarbe = MyBase.Columns.Add("Farbe", GetType(Integer))
            Me.columnFoto = MyBase.Columns.Add("Foto", GetType(Byte()))
            Me.columngesperrt = MyBase.Columns.Add("gesperrt", GetType(Boolean))
            Me.columnimurlaupsplaner = MyBase.Columns.Add("imurlaupsplaner", GetType(Boolean))
            Me.columnGoogleSyn = MyBase.Columns.Add("GoogleSyn", GetType(Boolean))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PersonenRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PersonenRow)
        End Function
    End Class
    
    Public Delegate Sub TermineRowChangeEventHandler(ByVal sender As Object, ByVal e As TermineRowChangeEvent)

    Partial Public Class TermineRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Public Class TermineRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TermineRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TermineRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TermineRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class


    Partial Public Class PersonenRow
        Inherits Global.System.Data.DataRow

        Private tablePersonen As PersonenDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePersonen = CType(Me.Table,PersonenDataTable)
        End Sub

        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tablePersonen.IDColumn),Integer)
            End Get
            Set
                Me(Me.tablePersonen.IDColumn) = value
            End Set
        End Property

        Public Property Kategorie() As Integer
            Get
                Return CType(Me(Me.tablePersonen.KategorieColumn),Integer)
            End Get
            Set
                Me(Me.tablePersonen.KategorieColumn) = value
            End Set
        End Property

        Public Property Person() As String
            Get
                Return CType(Me(Me.tablePersonen.PersonColumn),String)
            End Get
            Set
                Me(Me.tablePersonen.PersonColumn) = value
            End Set
        End Property

        Public Property sichtbar() As Boolean
            Get
                Return CType(Me(Me.tablePersonen.sichtbarColumn),Boolean)
            End Get
            Set
                Me(Me.tablePersonen.sichtbarColumn) = value
            End Set
        End Property

        Public Property Farbe() As Integer
            Get
                Return CType(Me(Me.tablePersonen.FarbeColumn),Integer)
            End Get
            Set
                Me(Me.tablePersonen.FarbeColumn) = value
            End Set
        End Property

        Public Property gesperrt() As Boolean
            Get
                Return CType(Me(Me.tablePersonen.gesperrtColumn),Boolean)
            End Get
            Set
                Me(Me.tablePersonen.gesperrtColumn) = value
            End Set
        End Property

        Public Property imurlaupsplaner() As Boolean
            Get
                Return CType(Me(Me.tablePersonen.imurlaupsplanerColumn),Boolean)
            End Get
            Set
                Me(Me.tablePersonen.imurlaupsplanerColumn) = value
            End Set
        End Property

        Public Property GoogleSyn() As Boolean
            Get
                Return CType(Me(Me.tablePersonen.GoogleSynColumn),Boolean)
            End Get
            Set
                Me(Me.tablePersonen.GoogleSynColumn) = value
            End Set
        End Property
    End Class

    Partial Public Class EinstellungenDataTable
        Inherits Global.System.Data.TypedTableBase(Of EinstellungenRow)

        Friend columnID As Global.System.Data.DataColumn
        Friend columnintervall As Global.System.Data.DataColumn
        Friend columnArbeitstart As Global.System.Data.DataColumn
        Friend columnArbeitende As Global.System.Data.DataColumn
        Friend columnAnzeigeStart As Global.System.Data.DataColumn
        Friend columnAnzeigeEnde As Global.System.Data.DataColumn
        Friend columnweekdays As Global.System.Data.DataColumn
        Friend columnsynctime As Global.System.Data.DataColumn
        Friend columnkalendername As Global.System.Data.DataColumn
        Friend columnbilderzeigen As Global.System.Data.DataColumn
        Friend columnUserZahl As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Einstellungen"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            Me.columnID = MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnintervall = MyBase.Columns.Add("intervall", GetType(String))
            Me.columnArbeitstart = MyBase.Columns.Add("Arbeitstart", GetType(Date))
            Me.columnArbeitende = MyBase.Columns.Add("Arbeitende", GetType(Date))
            Me.columnAnzeigeStart = MyBase.Columns.Add("AnzeigeStart", GetType(Date))
            Me.columnAnzeigeEnde = MyBase.Columns.Add("AnzeigeEnde", GetType(Date))
            Me.columnweekdays = MyBase.Columns.Add("weekdays", GetType(Integer))
            Me.columnsynctime = MyBase.Columns.Add("synctime", GetType(Integer))
            Me.columnkalendername = MyBase.Columns.Add("kalendername", GetType(String))
            Me.columnbilderzeigen = MyBase.Columns.Add("bilderzeigen", GetType(Boolean))
            Me.columnUserZahl = MyBase.Columns.Add("UserZahl", GetType(Integer))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
        End Sub

        Public Overloads Sub AddEinstellungenRow(ByVal row As EinstellungenRow)
            Me.Rows.Add(row)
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
                Return CType(Me(Me.tableEinstellungen.columnintervall),String)
            End Get
            Set
                Me(Me.tableEinstellungen.columnintervall) = value
            End Set
        End Property

        Public Property Arbeitstart() As Date
            Get
                Return CType(Me(Me.tableEinstellungen.columnArbeitstart),Date)
            End Get
            Set
                Me(Me.tableEinstellungen.columnArbeitstart) = value
            End Set
        End Property

        Public Property Arbeitende() As Date
            Get
                Return CType(Me(Me.tableEinstellungen.columnArbeitende),Date)
            End Get
            Set
                Me(Me.tableEinstellungen.columnArbeitende) = value
            End Set
        End Property

        Public Property AnzeigeStart() As Date
            Get
                Return CType(Me(Me.tableEinstellungen.columnAnzeigeStart),Date)
            End Get
            Set
                Me(Me.tableEinstellungen.columnAnzeigeStart) = value
            End Set
        End Property

        Public Property AnzeigeEnde() As Date
            Get
                Return CType(Me(Me.tableEinstellungen.columnAnzeigeEnde),Date)
            End Get
            Set
                Me(Me.tableEinstellungen.columnAnzeigeEnde) = value
            End Set
        End Property

        Public Property weekdays() As Integer
            Get
                Return CType(Me(Me.tableEinstellungen.columnweekdays),Integer)
            End Get
            Set
                Me(Me.tableEinstellungen.columnweekdays) = value
            End Set
        End Property

        Public Property synctime() As Integer
            Get
                Return CType(Me(Me.tableEinstellungen.columnsynctime),Integer)
            End Get
            Set
                Me(Me.tableEinstellungen.columnsynctime) = value
            End Set
        End Property

        Public Property kalendername() As String
            Get
                Return CType(Me(Me.tableEinstellungen.columnkalendername),String)
            End Get
            Set
                Me(Me.tableEinstellungen.columnkalendername) = value
            End Set
        End Property

        Public Property bilderzeigen() As Boolean
            Get
                Return CType(Me(Me.tableEinstellungen.columnbilderzeigen),Boolean)
            End Get
            Set
                Me(Me.tableEinstellungen.columnbilderzeigen) = value
            End Set
        End Property

        Public Property UserZahl() As Integer
            Get
                Return CType(Me(Me.tableEinstellungen.columnUserZahl),Integer)
            End Get
            Set
                Me(Me.tableEinstellungen.columnUserZahl) = value
            End Set
        End Property
    End Class

    Partial Public Class AdressenDataTable
        Inherits Global.System.Data.TypedTableBase(Of AdressenRow)

        Friend columnID As Global.System.Data.DataColumn
        Friend columnBemerkung As Global.System.Data.DataColumn
        Friend columnAnrede As Global.System.Data.DataColumn
        Friend columnFirma As Global.System.Data.DataColumn
        Friend columnVorname As Global.System.Data.DataColumn
        Friend columnNachname As Global.System.Data.DataColumn
        Friend columnStrasse As Global.System.Data.DataColumn
        Friend columnPLZOrt As Global.System.Data.DataColumn
        Friend columnOrt As Global.System.Data.DataColumn
        Friend columnTelefonZentrale As Global.System.Data.DataColumn
        Friend columnTelefonDurchwahl As Global.System.Data.DataColumn
        Friend columnMobil As Global.System.Data.DataColumn
        Friend columnKontonummer As Global.System.Data.DataColumn
        Friend columnBank As Global.System.Data.DataColumn
        Friend columnEMail As Global.System.Data.DataColumn
        Friend columnAnlagedatum As Global.System.Data.DataColumn
        Friend columnWWWAdresse As Global.System.Data.DataColumn
        Friend columnRubrik As Global.System.Data.DataColumn
        Friend columnKDNR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Adressen"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            Me.columnID = MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnBemerkung = MyBase.Columns.Add("Bemerkung", GetType(String))
            Me.columnAnrede = MyBase.Columns.Add("Anrede", GetType(String))
            Me.columnFirma = MyBase.Columns.Add("Firma", GetType(String))
            Me.columnVorname = MyBase.Columns.Add("Vorname", GetType(String))
            Me.columnNachname = MyBase.Columns.Add("Nachname", GetType(String))
            Me.columnStrasse = MyBase.Columns.Add("Strasse", GetType(String))
            Me.columnPLZOrt = MyBase.Columns.Add("PLZOrt", GetType(String))
            Me.columnOrt = MyBase.Columns.Add("Ort", GetType(String))
            Me.columnTelefonZentrale = MyBase.Columns.Add("TelefonZentrale", GetType(String))
            Me.columnTelefonDurchwahl = MyBase.Columns.Add("TelefonDurchwahl", GetType(String))
            Me.columnMobil = MyBase.Columns.Add("Mobil", GetType(String))
            Me.columnKontonummer = MyBase.Columns.Add("Kontonummer", GetType(String))
            Me.columnBank = MyBase.Columns.Add("Bank", GetType(String))
            Me.columnEMail = MyBase.Columns.Add("EMail", GetType(String))
            Me.columnAnlagedatum = MyBase.Columns.Add("Anlagedatum", GetType(Date))
            Me.columnWWWAdresse = MyBase.Columns.Add("WWWAdresse", GetType(String))
            Me.columnRubrik = MyBase.Columns.Add("Rubrik", GetType(String))
            Me.columnKDNR = MyBase.Columns.Add("KDNR", GetType(String))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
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

        Private tableAdressen As AdressenDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAdressen = CType(Me.Table,AdressenDataTable)
        End Sub

        Public Property Bemerkung() As String
            Get
                Return CType(Me(Me.tableAdressen.columnBemerkung),String)
            End Get
            Set
                Me(Me.tableAdressen.columnBemerkung) = value
            End Set
        End Property

        Public Property Anrede() As String
            Get
                Return CType(Me(Me.tableAdressen.columnAnrede),String)
            End Get
            Set
                Me(Me.tableAdressen.columnAnrede) = value
            End Set
        End Property

        Public Property Firma() As String
            Get
                Return CType(Me(Me.tableAdressen.columnFirma),String)
            End Get
            Set
                Me(Me.tableAdressen.columnFirma) = value
            End Set
        End Property

        Public Property Vorname() As String
            Get
                Return CType(Me(Me.tableAdressen.columnVorname),String)
            End Get
            Set
                Me(Me.tableAdressen.columnVorname) = value
            End Set
        End Property

        Public Property Nachname() As String
            Get
                Return CType(Me(Me.tableAdressen.columnNachname),String)
            End Get
            Set
                Me(Me.tableAdressen.columnNachname) = value
            End Set
        End Property

        Public Property Strasse() As String
            Get
                Return CType(Me(Me.tableAdressen.columnStrasse),String)
            End Get
            Set
                Me(Me.tableAdressen.columnStrasse) = value
            End Set
        End Property

        Public Property PLZOrt() As String
            Get
                Return CType(Me(Me.tableAdressen.columnPLZOrt),String)
            End Get
            Set
                Me(Me.tableAdressen.columnPLZOrt) = value
            End Set
        End Property

        Public Property Ort() As String
            Get
                Return CType(Me(Me.tableAdressen.columnOrt),String)
            End Get
            Set
                Me(Me.tableAdressen.columnOrt) = value
            End Set
        End Property

        Public Property TelefonZentrale() As String
            Get
                Return CType(Me(Me.tableAdressen.columnTelefonZentrale),String)
            End Get
            Set
                Me(Me.tableAdressen.columnTelefonZentrale) = value
            End Set
        End Property

        Public Property TelefonDurchwahl() As String
            Get
                Return CType(Me(Me.tableAdressen.columnTelefonDurchwahl),String)
            End Get
            Set
                Me(Me.tableAdressen.columnTelefonDurchwahl) = value
            End Set
        End Property

        Public Property Mobil() As String
            Get
                Return CType(Me(Me.tableAdressen.columnMobil),String)
            End Get
            Set
                Me(Me.tableAdressen.columnMobil) = value
            End Set
        End Property

        Public Property Kontonummer() As String
            Get
                Return CType(Me(Me.tableAdressen.columnKontonummer),String)
            End Get
            Set
                Me(Me.tableAdressen.columnKontonummer) = value
            End Set
        End Property

        Public Property Bank() As String
            Get
                Return CType(Me(Me.tableAdressen.columnBank),String)
            End Get
            Set
                Me(Me.tableAdressen.columnBank) = value
            End Set
        End Property

        Public Property EMail() As String
            Get
                Return CType(Me(Me.tableAdressen.columnEMail),String)
            End Get
            Set
                Me(Me.tableAdressen.columnEMail) = value
            End Set
        End Property

        Public Property Anlagedatum() As Date
            Get
                Return CType(Me(Me.tableAdressen.columnAnlagedatum),Date)
            End Get
            Set
                Me(Me.tableAdressen.columnAnlagedatum) = value
            End Set
        End Property

        Public Property WWWAdresse() As String
            Get
                Return CType(Me(Me.tableAdressen.columnWWWAdresse),String)
            End Get
            Set
                Me(Me.tableAdressen.columnWWWAdresse) = value
            End Set
        End Property

        Public Property Rubrik() As String
            Get
                Return CType(Me(Me.tableAdressen.columnRubrik),String)
            End Get
            Set
                Me(Me.tableAdressen.columnRubrik) = value
            End Set
        End Property

        Public Property KDNR() As String
            Get
                Return CType(Me(Me.tableAdressen.columnKDNR),String)
            End Get
            Set
                Me(Me.tableAdressen.columnKDNR) = value
            End Set
        End Property
    End Class

    Partial Public Class AufgabenDataTable
        Inherits Global.System.Data.TypedTableBase(Of AufgabenRow)

        Friend columnID As Global.System.Data.DataColumn
        Friend columnDatum As Global.System.Data.DataColumn
        Friend columnNotiz As Global.System.Data.DataColumn
        Friend columnWer As Global.System.Data.DataColumn
        Friend columnErledigt As Global.System.Data.DataColumn
        Friend columnAufgabenTyp As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Aufgaben"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            Me.columnID = MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnDatum = MyBase.Columns.Add("Datum", GetType(Date))
            Me.columnNotiz = MyBase.Columns.Add("Notiz", GetType(String))
            Me.columnWer = MyBase.Columns.Add("Wer", GetType(Integer))
            Me.columnErledigt = MyBase.Columns.Add("Erledigt", GetType(Boolean))
            Me.columnAufgabenTyp = MyBase.Columns.Add("AufgabenTyp", GetType(Integer))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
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

        Private tableAufgaben As AufgabenDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAufgaben = CType(Me.Table,AufgabenDataTable)
        End Sub

        Public Property Datum() As Date
            Get
                Return CType(Me(Me.tableAufgaben.columnDatum),Date)
            End Get
            Set
                Me(Me.tableAufgaben.columnDatum) = value
            End Set
        End Property

        Public Property Notiz() As String
            Get
                Return CType(Me(Me.tableAufgaben.columnNotiz),String)
            End Get
            Set
                Me(Me.tableAufgaben.columnNotiz) = value
            End Set
        End Property

        Public Property Wer() As Integer
            Get
                Return CType(Me(Me.tableAufgaben.columnWer),Integer)
            End Get
            Set
                Me(Me.tableAufgaben.columnWer) = value
            End Set
        End Property

        Public Property Erledigt() As Boolean
            Get
                Return CType(Me(Me.tableAufgaben.columnErledigt),Boolean)
            End Get
            Set
                Me(Me.tableAufgaben.columnErledigt) = value
            End Set
        End Property

        Public Property AufgabenTyp() As Integer
            Get
                Return CType(Me(Me.tableAufgaben.columnAufgabenTyp),Integer)
            End Get
            Set
                Me(Me.tableAufgaben.columnAufgabenTyp) = value
            End Set
        End Property
    End Class

    Partial Public Class KategorieDataTable
        Inherits Global.System.Data.TypedTableBase(Of KategorieRow)

        Friend columnID As Global.System.Data.DataColumn
        Friend columnKategorie As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Kategorie"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            Me.columnID = MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnKategorie = MyBase.Columns.Add("Kategorie", GetType(String))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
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

        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableKategorie.columnID),Integer)
            End Get
            Set
                Me(Me.tableKategorie.columnID) = value
            End Set
        End Property

        Public Property Kategorie() As String
            Get
                Return CType(Me(Me.tableKategorie.columnKategorie),String)
            End Get
            Set
                Me(Me.tableKategorie.columnKategorie) = value
            End Set
        End Property
    End Class

    Partial Public Class GebuchtalsDataTable
        Inherits Global.System.Data.TypedTableBase(Of GebuchtalsRow)

        Friend columnID As Global.System.Data.DataColumn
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
            Me.columnID = MyBase.Columns.Add("ID", GetType(Integer))
            Me.columngebucht = MyBase.Columns.Add("gebucht", GetType(String))
            Me.columnfarbe = MyBase.Columns.Add("farbe", GetType(Integer))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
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

        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableGebuchtals.columnID),Integer)
            End Get
            Set
                Me(Me.tableGebuchtals.columnID) = value
            End Set
        End Property

        Public Property gebucht() As String
            Get
                Return CType(Me(Me.tableGebuchtals.columngebucht),String)
            End Get
            Set
                Me(Me.tableGebuchtals.columngebucht) = value
            End Set
        End Property

        Public Property farbe() As Integer
            Get
                Return CType(Me(Me.tableGebuchtals.columnfarbe),Integer)
            End Get
            Set
                Me(Me.tableGebuchtals.columnfarbe) = value
            End Set
        End Property
    End Class

    Partial Public Class TerminartenDataTable
        Inherits Global.System.Data.TypedTableBase(Of TerminartenRow)

        Friend columnID As Global.System.Data.DataColumn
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
            Me.columnID = MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnArt = MyBase.Columns.Add("Art", GetType(String))
            Me.columnColor = MyBase.Columns.Add("Color", GetType(Integer))
            Me.columnDauer = MyBase.Columns.Add("Dauer", GetType(Integer))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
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

        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableTerminarten.columnID),Integer)
            End Get
            Set
                Me(Me.tableTerminarten.columnID) = value
            End Set
        End Property

        Public Property Art() As String
            Get
                Return CType(Me(Me.tableTerminarten.columnArt),String)
            End Get
            Set
                Me(Me.tableTerminarten.columnArt) = value
            End Set
        End Property

        Public Property Color() As Integer
            Get
                Return CType(Me(Me.tableTerminarten.columnColor),Integer)
            End Get
            Set
                Me(Me.tableTerminarten.columnColor) = value
            End Set
        End Property

        Public Property Dauer() As Integer
            Get
                Return CType(Me(Me.tableTerminarten.columnDauer),Integer)
            End Get
            Set
                Me(Me.tableTerminarten.columnDauer) = value
            End Set
        End Property
    End Class

    Partial Public Class FeiertageDataTable
        Inherits Global.System.Data.TypedTableBase(Of FeiertageRow)

        Friend columnID As Global.System.Data.DataColumn
        Friend columnDatum As Global.System.Data.DataColumn
        Friend columnFeiertag As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "Feiertage"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Private Sub InitClass()
            Me.columnID = MyBase.Columns.Add("ID", GetType(Integer))
            Me.columnDatum = MyBase.Columns.Add("Datum", GetType(Date))
            Me.columnFeiertag = MyBase.Columns.Add("Feiertag", GetType(String))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AutoIncrementSeed = -1
            Me.columnID.AutoIncrementStep = -1
            Me.columnID.AllowDBNull = false
            Me.columnID.Unique = true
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
                Return CType(Me(Me.tableFeiertage.columnDatum),Date)
            End Get
            Set
                Me(Me.tableFeiertage.columnDatum) = value
            End Set
        End Property

        Public Property Feiertag() As String
            Get
                Return CType(Me(Me.tableFeiertage.columnFeiertag),String)
            End Get
            Set
                Me(Me.tableFeiertage.columnFeiertag) = value
            End Set
        End Property
    End Class
End Class

Namespace TerminplanerDataSetNeuTableAdapters

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class TermineTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.TermineDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `Nummer`, `AlleTage`, `Info`, `Uhrzeitbis`, `Uhrzeitvon`, `Betreff`, `Wer`, `Ort`, `Datakey`, `ReminderInfo`, `Terminart`, `Strasse`, `Firma`, `Telefon`, `vonAngelegt`, `TerminStatus`, `GoogleID`, `RecurrenceInfo`, `TerminTyp`, `Erledigt`, `ResourceIDs`, `EventType`, `ETag` FROM `Termine`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.TermineDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Termine", "Nummer", "AlleTage", "Info", "Uhrzeitbis", "Uhrzeitvon", "Betreff", "Wer", "Ort", "Datakey", "ReminderInfo", "Terminart", "Strasse", "Firma", "Telefon", "vonAngelegt", "TerminStatus", "GoogleID", "RecurrenceInfo", "TerminTyp", "Erledigt", "ResourceIDs", "EventType", "ETag")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class PersonenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.PersonenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Kategorie`, `Person`, `sichtbar`, `Farbe`, `Foto`, `gesperrt`, `imurlaupsplaner`, `GoogleSyn` FROM `Personen`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.PersonenDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Personen", "ID", "Kategorie", "Person", "sichtbar", "Farbe", "Foto", "gesperrt", "imurlaupsplaner", "GoogleSyn")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class EinstellungenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.EinstellungenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `intervall`, `Arbeitstart`, `Arbeitende`, `AnzeigeStart`, `AnzeigeEnde`, `weekdays`, `synctime`, `kalendername`, `bilderzeigen`, `UserZahl` FROM `Einstellungen`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.EinstellungenDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Einstellungen", "ID", "intervall", "Arbeitstart", "Arbeitende", "AnzeigeStart", "AnzeigeEnde", "weekdays", "synctime", "kalendername", "bilderzeigen", "UserZahl")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class AdressenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.AdressenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Bemerkung`, `Anrede`, `Firma`, `Vorname`, `Nachname`, `Strasse`, `PLZOrt`, `Ort`, `TelefonZentrale`, `TelefonDurchwahl`, `Mobil`, `Kontonummer`, `Bank`, `EMail`, `Anlagedatum`, `WWWAdresse`, `Rubrik`, `KDNR` FROM `Adressen`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.AdressenDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Adressen", "ID", "Bemerkung", "Anrede", "Firma", "Vorname", "Nachname", "Strasse", "PLZOrt", "Ort", "TelefonZentrale", "TelefonDurchwahl", "Mobil", "Kontonummer", "Bank", "EMail", "Anlagedatum", "WWWAdresse", "Rubrik", "KDNR")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class AufgabenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.AufgabenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Datum`, `Notiz`, `Wer`, `Erledigt`, `AufgabenTyp` FROM `Aufgaben`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.AufgabenDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Aufgaben", "ID", "Datum", "Notiz", "Wer", "Erledigt", "AufgabenTyp")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class KategorieTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.KategorieDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Kategorie` FROM `Kategorie`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.KategorieDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Kategorie", "ID", "Kategorie")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class GebuchtalsTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.GebuchtalsDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `gebucht`, `farbe` FROM `Gebuchtals`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.GebuchtalsDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Gebuchtals", "ID", "gebucht", "farbe")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class TerminartenTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.TerminartenDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Art`, `Color`, `Dauer` FROM `Terminarten`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.TerminartenDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Terminarten", "ID", "Art", "Color", "Dauer")
        End Function
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true)>  _
    Partial Public Class FeiertageTableAdapter
        Inherits Global.Konverter.JetTableAdapter

        Public Overloads Overridable Function Fill(ByVal dataTable As TerminplanerDataSetNeu.FeiertageDataTable) As Integer
            Return Me.FillTable(dataTable, "SELECT `ID`, `Datum`, `Feiertag` FROM `Feiertage`")
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As TerminplanerDataSetNeu.FeiertageDataTable) As Integer
            Return Me.UpdateTable(dataTable, "Feiertage", "ID", "Datum", "Feiertag")
        End Function
    End Class

End Namespace
