Namespace Data

''' <summary>
''' Typed DataSet of the archive PeopleLibrary.mdb: the address book and the appointments as the
''' archive stores them, the address book as the lists show it (with the library each contact comes
''' from) and the reminder days.
''' </summary>
Public Class Common
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Only these two tables join the DataSet in the constructor. The AddressBook and RemindersDay
    ''' tables below are nested types built on their own and never appear in Tables.
    ''' </summary>
    Private tableAddressBook_Complete As New AddressBook_CompleteDataTable
    Private tableSchedule As New ScheduleDataTable

    ''' <summary>
    ''' The DataSet is named Common and the two tables are added once here, so the properties below
    ''' always hand out the same instances that Tables holds.
    ''' </summary>
    Public Sub New()
        MyBase.New("Common")
        Tables.Add(tableAddressBook_Complete)
        Tables.Add(tableSchedule)
    End Sub

    Public ReadOnly Property AddressBook_Complete() As AddressBook_CompleteDataTable
        Get
            Return tableAddressBook_Complete
        End Get
    End Property

    Public ReadOnly Property Schedule() As ScheduleDataTable
        Get
            Return tableSchedule
        End Get
    End Property

#Region " AddressBook "

    ''' <summary>
    ''' DataTable offers no enumerator of its own, so implementing IEnumerable through Rows lets
    ''' callers write For Each over the table itself and get the typed rows. The complete table
    ''' inherits this.
    ''' </summary>
    Public Class AddressBookDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' DataAccess.cmdSelect builds its result table through Activator.CreateInstance, which
        ''' needs this parameterless constructor. The table name passed here is the one cmdInsert,
        ''' cmdModify and StoredColumns put into their SQL as the archive table.
        ''' </summary>
        Public Sub New()
            Me.New("AddressBook")
        End Sub

        ''' <summary>
        ''' The complete table shares this constructor: it passes its own name and then appends its
        ''' columns. So the thirteen columns built here come first in both tables, with Id at
        ''' ordinal 0, Private at 5 and Web at 12.
        ''' </summary>
        Protected Sub New(ByVal tableName As String)
            MyBase.New(tableName)
            ' Column names must equal the archive's. cmdSelect copies a reader field only into a
            ' column of the same name, and cmdInsert and cmdModify write only the columns both
            ' sides have.
            Columns.Add("Id", GetType(Integer))
            For Each name As String In New String() {"NameComplete", "AddressComplete", "Occupation", "Firm"}
                Columns.Add(name, GetType(String))
            Next
            Columns.Add("Private", GetType(Boolean))
            For Each name As String In New String() {"Notes", "PhoneHome", "PhoneMobile", "PhoneOffice", "PhoneFax", "Email", "Web"}
                Columns.Add(name, GetType(String))
            Next
        End Sub

        ''' <summary>
        ''' Each column property looks its column up by name on every call. Occupation, Firm,
        ''' Private and Notes have no column property and are reached through the row properties or
        ''' by name.
        ''' </summary>
        Public ReadOnly Property IdColumn() As DataColumn
            Get
                Return Columns("Id")
            End Get
        End Property

        Public ReadOnly Property NameCompleteColumn() As DataColumn
            Get
                Return Columns("NameComplete")
            End Get
        End Property

        Public ReadOnly Property AddressCompleteColumn() As DataColumn
            Get
                Return Columns("AddressComplete")
            End Get
        End Property

        Public ReadOnly Property PhoneHomeColumn() As DataColumn
            Get
                Return Columns("PhoneHome")
            End Get
        End Property

        Public ReadOnly Property PhoneMobileColumn() As DataColumn
            Get
                Return Columns("PhoneMobile")
            End Get
        End Property

        Public ReadOnly Property PhoneOfficeColumn() As DataColumn
            Get
                Return Columns("PhoneOffice")
            End Get
        End Property

        Public ReadOnly Property PhoneFaxColumn() As DataColumn
            Get
                Return Columns("PhoneFax")
            End Get
        End Property

        Public ReadOnly Property EmailColumn() As DataColumn
            Get
                Return Columns("Email")
            End Get
        End Property

        Public ReadOnly Property WebColumn() As DataColumn
            Get
                Return Columns("Web")
            End Get
        End Property

        ''' <summary>
        ''' Rows(index) is converted to AddressBookRow without a check, which holds because
        ''' NewRowFromBuilder makes every row of this type. An index outside 0 to Rows.Count - 1
        ''' throws from DataRowCollection.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As AddressBookRow
            Get
                Return Rows(index)
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        ''' <summary>
        ''' NewRow calls this, so every row the table makes is typed. The complete table overrides
        ''' it again with AddressBook_CompleteRow, which still inherits AddressBookRow, so the
        ''' inherited Item cast stays valid there.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AddressBookRow(builder)
        End Function

        ''' <summary>
        ''' Tells the DataTable which row type to use when it builds row arrays, so it must agree
        ''' with NewRowFromBuilder.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AddressBookRow)
        End Function

    End Class

    Public Class AddressBookRow
        Inherits DataRow

        ''' <summary>
        ''' Protected Friend limits construction to this assembly and to derived row types. Rows are
        ''' normally made by the table's NewRow, which passes the builder here through
        ''' NewRowFromBuilder.
        ''' </summary>
        Protected Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' Each getter converts the cell's Object to the property type. A new row's cells hold
        ''' DBNull until they are set, and converting DBNull to Integer, String or Boolean throws
        ''' InvalidCastException, so check IsNull before reading a field that may be empty.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return Me("Id")
            End Get
            Set(ByVal value As Integer)
                Me("Id") = value
            End Set
        End Property

        Public Property NameComplete() As String
            Get
                Return Me("NameComplete")
            End Get
            Set(ByVal value As String)
                Me("NameComplete") = value
            End Set
        End Property

        Public Property AddressComplete() As String
            Get
                Return Me("AddressComplete")
            End Get
            Set(ByVal value As String)
                Me("AddressComplete") = value
            End Set
        End Property

        Public Property Occupation() As String
            Get
                Return Me("Occupation")
            End Get
            Set(ByVal value As String)
                Me("Occupation") = value
            End Set
        End Property

        Public Property Firm() As String
            Get
                Return Me("Firm")
            End Get
            Set(ByVal value As String)
                Me("Firm") = value
            End Set
        End Property

        ''' <summary>
        ''' The leading underscore keeps the property name off the Private keyword; it still reads
        ''' and writes the column named Private.
        ''' </summary>
        Public Property _Private() As Boolean
            Get
                Return Me("Private")
            End Get
            Set(ByVal value As Boolean)
                Me("Private") = value
            End Set
        End Property

        Public Property Notes() As String
            Get
                Return Me("Notes")
            End Get
            Set(ByVal value As String)
                Me("Notes") = value
            End Set
        End Property

        Public Property PhoneHome() As String
            Get
                Return Me("PhoneHome")
            End Get
            Set(ByVal value As String)
                Me("PhoneHome") = value
            End Set
        End Property

        Public Property PhoneMobile() As String
            Get
                Return Me("PhoneMobile")
            End Get
            Set(ByVal value As String)
                Me("PhoneMobile") = value
            End Set
        End Property

        Public Property PhoneOffice() As String
            Get
                Return Me("PhoneOffice")
            End Get
            Set(ByVal value As String)
                Me("PhoneOffice") = value
            End Set
        End Property

        Public Property PhoneFax() As String
            Get
                Return Me("PhoneFax")
            End Get
            Set(ByVal value As String)
                Me("PhoneFax") = value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return Me("Email")
            End Get
            Set(ByVal value As String)
                Me("Email") = value
            End Set
        End Property

        Public Property Web() As String
            Get
                Return Me("Web")
            End Get
            Set(ByVal value As String)
                Me("Web") = value
            End Set
        End Property

    End Class

#End Region

#Region " AddressBook_Complete "

    ''' <summary>
    ''' The address book as the lists show it: each contact with the library it comes from and its
    ''' image.
    ''' </summary>
    Public Class AddressBook_CompleteDataTable
        Inherits AddressBookDataTable

        ''' <summary>
        ''' The protected base constructor first builds the thirteen address book columns under the
        ''' name AddressBook_Complete, and these three are then appended. So EntityName sits at
        ''' ordinal 13, EntityDescription at 14 and Image at 15.
        ''' </summary>
        Public Sub New()
            MyBase.New("AddressBook_Complete")
            Columns.Add("EntityName", GetType(String))
            Columns.Add("EntityDescription", GetType(String))
            ' Image is a Byte() column, so the row carries the picture as raw bytes.
            Columns.Add("Image", GetType(Byte()))
        End Sub

        Public ReadOnly Property EntityNameColumn() As DataColumn
            Get
                Return Columns("EntityName")
            End Get
        End Property

        Public ReadOnly Property EntityDescriptionColumn() As DataColumn
            Get
                Return Columns("EntityDescription")
            End Get
        End Property

        ''' <summary>
        ''' Overrides the base again so this table's rows are AddressBook_CompleteRow. The inherited
        ''' Item and enumerator return them typed as AddressBookRow, so a caller casts down to reach
        ''' Image.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AddressBook_CompleteRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(AddressBook_CompleteRow)
        End Function

    End Class

    ''' <summary>
    ''' Adds only Image. EntityName and EntityDescription have column properties on the table but no
    ''' row property, so they are read by name.
    ''' </summary>
    Public Class AddressBook_CompleteRow
        Inherits AddressBookRow

        Protected Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property Image() As Byte()
            Get
                Return Me("Image")
            End Get
            Set(ByVal value As Byte())
                Me("Image") = value
            End Set
        End Property

    End Class

#End Region

#Region " Schedule "

    Public Class ScheduleDataTable
        Inherits DataTable

        ''' <summary>
        ''' Unlike the address book, this table has no protected constructor and no IEnumerable, so
        ''' iterate it through Rows.
        ''' </summary>
        Public Sub New()
            MyBase.New("Schedule")
            Columns.Add("Id", GetType(Integer))
            Columns.Add("HourFrom", GetType(Date))
            Columns.Add("HourTo", GetType(Date))
            For Each name As String In New String() {"Name", "Reason", "Site", "Period"}
                Columns.Add(name, GetType(String))
            Next
            Columns.Add("Reminders", GetType(Boolean))
            ' RemindersDay is a Short, the same type as the Day column of RemindersDayDataTable,
            ' so a schedule row's value compares directly with those days.
            Columns.Add("RemindersDay", GetType(Short))
            ' Not stored: the rules fill it from the reminder days.
            Columns.Add("RemindersDayDescription", GetType(String))
        End Sub

        Public ReadOnly Property IdColumn() As DataColumn
            Get
                Return Columns("Id")
            End Get
        End Property

        Public ReadOnly Property HourFromColumn() As DataColumn
            Get
                Return Columns("HourFrom")
            End Get
        End Property

        Public ReadOnly Property HourToColumn() As DataColumn
            Get
                Return Columns("HourTo")
            End Get
        End Property

        Public ReadOnly Property RemindersColumn() As DataColumn
            Get
                Return Columns("Reminders")
            End Get
        End Property

        Public ReadOnly Property RemindersDayColumn() As DataColumn
            Get
                Return Columns("RemindersDay")
            End Get
        End Property

        ''' <summary>
        ''' As with the address book, this unchecked cast relies on NewRowFromBuilder below making
        ''' every row a ScheduleRow.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ScheduleRow
            Get
                Return Rows(index)
            End Get
        End Property

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ScheduleRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ScheduleRow)
        End Function

    End Class

    Public Class ScheduleRow
        Inherits DataRow

        Protected Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property Id() As Integer
            Get
                Return Me("Id")
            End Get
            Set(ByVal value As Integer)
                Me("Id") = value
            End Set
        End Property

        ''' <summary>
        ''' HourFrom and HourTo follow the same getter rule: a DBNull cell throws when it is
        ''' converted to Date.
        ''' </summary>
        Public Property HourFrom() As Date
            Get
                Return Me("HourFrom")
            End Get
            Set(ByVal value As Date)
                Me("HourFrom") = value
            End Set
        End Property

        Public Property HourTo() As Date
            Get
                Return Me("HourTo")
            End Get
            Set(ByVal value As Date)
                Me("HourTo") = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me("Name")
            End Get
            Set(ByVal value As String)
                Me("Name") = value
            End Set
        End Property

        Public Property Reason() As String
            Get
                Return Me("Reason")
            End Get
            Set(ByVal value As String)
                Me("Reason") = value
            End Set
        End Property

        Public Property Site() As String
            Get
                Return Me("Site")
            End Get
            Set(ByVal value As String)
                Me("Site") = value
            End Set
        End Property

        Public Property Period() As String
            Get
                Return Me("Period")
            End Get
            Set(ByVal value As String)
                Me("Period") = value
            End Set
        End Property

        Public Property Reminders() As Boolean
            Get
                Return Me("Reminders")
            End Get
            Set(ByVal value As Boolean)
                Me("Reminders") = value
            End Set
        End Property

        Public Property RemindersDay() As Short
            Get
                Return Me("RemindersDay")
            End Get
            Set(ByVal value As Short)
                Me("RemindersDay") = value
            End Set
        End Property

        ''' <summary>
        ''' The getter throws while the column still holds DBNull, for example on a row just read by
        ''' cmdSelect, which fills only the fields that the query returns.
        ''' </summary>
        Public Property RemindersDayDescription() As String
            Get
                Return Me("RemindersDayDescription")
            End Get
            Set(ByVal value As String)
                Me("RemindersDayDescription") = value
            End Set
        End Property

    End Class

#End Region

#Region " RemindersDay "

    ''' <summary>
    ''' This table holds pairs of Day and Description. It is not part of the Common DataSet and has
    ''' no indexer, so its rows are reached through Rows and cast to RemindersDayRow.
    ''' </summary>
    Public Class RemindersDayDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("RemindersDay")
            ' Day is typed Short to match Schedule.RemindersDay, and Description holds the text
            ' shown for that day.
            Columns.Add("Day", GetType(Short))
            Columns.Add("Description", GetType(String))
        End Sub

        Public ReadOnly Property DayColumn() As DataColumn
            Get
                Return Columns("Day")
            End Get
        End Property

        Public ReadOnly Property DescriptionColumn() As DataColumn
            Get
                Return Columns("Description")
            End Get
        End Property

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New RemindersDayRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(RemindersDayRow)
        End Function

    End Class

    Public Class RemindersDayRow
        Inherits DataRow

        Protected Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' As in the other row types, reading Day or Description while the cell holds DBNull throws
        ''' on conversion.
        ''' </summary>
        Public Property Day() As Short
            Get
                Return Me("Day")
            End Get
            Set(ByVal value As Short)
                Me("Day") = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me("Description")
            End Get
            Set(ByVal value As String)
                Me("Description") = value
            End Set
        End Property

    End Class

#End Region

End Class
End Namespace
