' Holds one row of the l_Item table as a plain object: twenty-four private fields, one per column,
' each exposed through an Overridable property. Each getter returns its field, and each setter
' stores the value with no check or conversion. Each property carries an AdDbColumnInfo attribute
' from the imported AdDataAccessComponent.AdDomainObjects namespace. The attribute records the
' column's name, DbType, size, nullability and key or foreign-key links, so those rules are kept
' as metadata, not enforced by this class. An object can be filled field by field through the
' properties or in one step through the positional constructor, and no call order is required.
Imports AdDataAccessComponent.AdDomainObjects

Namespace Model

    ''' <summary>
    ''' The class does nothing beyond storage. Any value is accepted and returned unchanged,
    ''' including Nothing in every nullable field or a string longer than its column size. Every
    ''' property attribute sets ColumnOrdinal to 0, so in this metadata ColumnName, not the ordinal,
    ''' is what tells the columns apart. The default constructor leaves every field at Nothing.
    ''' </summary>
    Public Class l_Item
        ''' <summary>
        ''' Localized definition of ItemId column of table l_Item
        ''' </summary>
        Private _ItemId As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of CategoryId column of table l_Item
        ''' </summary>
        Private _CategoryId As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of AuthorId column of table l_Item
        ''' </summary>
        Private _AuthorId As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of LanguageId column of table l_Item
        ''' </summary>
        Private _LanguageId As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of ItemTypeId column of table l_Item
        ''' </summary>
        Private _ItemTypeId As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of PublisheId column of table l_Item
        ''' </summary>
        Private _PublisheId As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of Title column of table l_Item
        ''' </summary>
        Private _Title As String

        ''' <summary>
        ''' Localized definition of Edition column of table l_Item
        ''' </summary>
        Private _Edition As String

        ''' <summary>
        ''' Localized definition of Price column of table l_Item
        ''' </summary>
        Private _Price As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of Binding column of table l_Item
        ''' </summary>
        Private _Binding As String

        ''' <summary>
        ''' Localized definition of NoOfQuantity column of table l_Item
        ''' </summary>
        Private _NoOfQuantity As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of MinimumQuantity column of table l_Item
        ''' </summary>
        Private _MinimumQuantity As System.Nullable(Of Decimal)

        ''' <summary>
        ''' Localized definition of Location1 column of table l_Item
        ''' </summary>
        Private _Location1 As String

        ''' <summary>
        ''' Localized definition of Location2 column of table l_Item
        ''' </summary>
        Private _Location2 As String

        ''' <summary>
        ''' Localized definition of Location3 column of table l_Item
        ''' </summary>
        Private _Location3 As String

        ''' <summary>
        ''' Localized definition of LibraryReferenceNo column of table l_Item
        ''' </summary>
        Private _LibraryReferenceNo As String

        ''' <summary>
        ''' Localized definition of CreatedBy column of table l_Item
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)

        ''' <summary>
        ''' Localized definition of CreatedOn column of table l_Item
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' Localized definition of LastModifyBy column of table l_Item
        ''' </summary>
        Private _LastModifyBy As System.Nullable(Of Integer)

        ''' <summary>
        ''' Localized definition of LastModifiedOn column of table l_Item
        ''' </summary>
        Private _LastModifiedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' Localized definition of ISBN column of table l_Item
        ''' </summary>
        Private _ISBN As String

        ''' <summary>
        ''' Localized definition of DateOfPublication column of table l_Item
        ''' </summary>
        Private _DateOfPublication As System.Nullable(Of DateTime)

        ''' <summary>
        ''' Localized definition of PlaceOfPublication column of table l_Item
        ''' </summary>
        Private _PlaceOfPublication As String

        ''' <summary>
        ''' Localized definition of PurchaseDate column of table l_Item
        ''' </summary>
        Private _PurchaseDate As System.Nullable(Of DateTime)


        ''' <summary>
        ''' Default Constructor
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' param Constructor
        ''' </summary>
        Public Sub New(ByVal itemid As System.Nullable(Of Decimal), ByVal categoryid As System.Nullable(Of Decimal), ByVal authorid As System.Nullable(Of Decimal), ByVal languageid As System.Nullable(Of Decimal), ByVal itemtypeid As System.Nullable(Of Decimal), ByVal publisheid As System.Nullable(Of Decimal), ByVal title As String, ByVal edition As String, ByVal price As System.Nullable(Of Decimal), ByVal binding As String, ByVal noofquantity As System.Nullable(Of Decimal), ByVal minimumquantity As System.Nullable(Of Decimal), ByVal location1 As String, ByVal location2 As String, ByVal location3 As String, ByVal libraryreferenceno As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime), ByVal isbn As String, ByVal dateofpublication As System.Nullable(Of DateTime), ByVal placeofpublication As String, ByVal purchasedate As System.Nullable(Of DateTime))
            ' Arguments are assigned in the same order as the fields are declared, twenty-four in
            ' all. Many neighbouring parameters share a type, so a call that swaps two of them
            ' still compiles and stores each value in the other column. Naming the arguments at
            ' the call site avoids this.
            Me._ItemId = itemid
            Me._CategoryId = categoryid
            Me._AuthorId = authorid
            Me._LanguageId = languageid
            Me._ItemTypeId = itemtypeid
            ' The parameter and field keep the spelling publisheid, matching the PublisheId column
            ' name. The attribute on the PublisheId property links this value to the PublisherID
            ' column of l_Publisher.
            Me._PublisheId = publisheid
            Me._Title = title
            Me._Edition = edition
            Me._Price = price
            Me._Binding = binding
            ' noofquantity and minimumquantity are both Nullable(Of Decimal) and sit side by side.
            ' Passing them in reverse order, for example 5 and 20 instead of 20 and 5, compiles
            ' without any warning.
            Me._NoOfQuantity = noofquantity
            Me._MinimumQuantity = minimumquantity
            Me._Location1 = location1
            Me._Location2 = location2
            Me._Location3 = location3
            Me._LibraryReferenceNo = libraryreferenceno
            ' The four audit values (created and last-modified user and time) are stored exactly
            ' as passed. Nothing here stamps CreatedOn or LastModifiedOn with the current time, so
            ' a caller that wants them filled must supply them.
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifyBy = lastmodifyby
            Me._LastModifiedOn = lastmodifiedon
            Me._ISBN = isbn
            Me._DateOfPublication = dateofpublication
            Me._PlaceOfPublication = placeofpublication
            ' After this line every field has been assigned. A field built this way holds Nothing
            ' only if the caller passed Nothing for it.
            Me._PurchaseDate = purchasedate
        End Sub


        ''' <summary>
        ''' Public interface to access ItemId column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="ItemId", ColumnOrdinal:=0, ColumnSize:=17, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property ItemId() As System.Nullable(Of Decimal)
            Get
                ' The attribute marks ItemId as identity, auto-increment, read-only and primary
                ' key, with AllowDbNull False. The Nullable type lets a new, unsaved object hold
                ' Nothing here until a value is assigned. The flags are metadata only; the setter
                ' below still stores whatever it receives.
                Dim ret_val As System.Nullable(Of Decimal) = Me._ItemId

                ' Because Nullable(Of Decimal) is a structure, the value returned is a copy, and
                ' nothing done to it by the caller reaches the field.
                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                ' Accepts Nothing or any Decimal, including a fraction such as 1.5, although the
                ' attribute gives the column precision 18 and scale 0; nothing here rounds the
                ' value.
                Me._ItemId = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access CategoryId column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="CategoryId", ColumnOrdinal:=0, ColumnSize:=17, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CategoryId", FkTableName:="l_Category", _
            NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property CategoryId() As System.Nullable(Of Decimal)
            Get
                ' Foreign key to CategoryId in l_Category, with AllowDbNull False. A
                ' default-constructed object holds Nothing here, so a caller must set this before
                ' the object matches the column's rule.
                Dim ret_val As System.Nullable(Of Decimal) = Me._CategoryId

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                ' No lookup is made against l_Category, so a value with no matching category row
                ' is stored just the same.
                Me._CategoryId = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access AuthorId column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="AuthorId", ColumnOrdinal:=0, ColumnSize:=17, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AuthorId", FkTableName:="l_Author", _
            NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property AuthorId() As System.Nullable(Of Decimal)
            Get
                ' Foreign key to AuthorId in l_Author, with precision 18 and scale 0, so the
                ' column holds whole numbers of up to 18 digits. The Decimal field can hold larger
                ' values or fractions, and this class does not reject them.
                Dim ret_val As System.Nullable(Of Decimal) = Me._AuthorId

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._AuthorId = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access LanguageId column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="LanguageId", ColumnOrdinal:=0, ColumnSize:=17, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LanguageId", FkTableName:="l_Language", _
            NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property LanguageId() As System.Nullable(Of Decimal)
            Get
                ' Same shape as the other foreign keys: a non-null numeric column linked to
                ' LanguageId in l_Language. It is held as Nullable(Of Decimal), so Nothing marks a
                ' value not yet set.
                Dim ret_val As System.Nullable(Of Decimal) = Me._LanguageId

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._LanguageId = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access ItemTypeId column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="ItemTypeId", ColumnOrdinal:=0, ColumnSize:=17, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ItemTypeId", FkTableName:="l_ItemType", _
            NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property ItemTypeId() As System.Nullable(Of Decimal)
            Get
                ' Links to ItemTypeId in l_ItemType. A returned value with HasValue False means
                ' the property was never set or was cleared with Nothing. It does not mean the row
                ' lacks a type, since the attribute says the column does not allow null.
                Dim ret_val As System.Nullable(Of Decimal) = Me._ItemTypeId

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._ItemTypeId = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access PublisheId column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="PublisheId", ColumnOrdinal:=0, ColumnSize:=17, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="PublisherID", FkTableName:="l_Publisher", _
            NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="numeric")> _
        Public Overridable Property PublisheId() As System.Nullable(Of Decimal)
            Get
                ' ColumnName and FkColumnName differ here: this column is PublisheId, while the
                ' referenced column in l_Publisher is PublisherID. Code that matches keys by name
                ' has to use both spellings as written.
                Dim ret_val As System.Nullable(Of Decimal) = Me._PublisheId

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._PublisheId = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access Title column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="Title", ColumnOrdinal:=0, ColumnSize:=200, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Title() As String
            Get
                ' Title is varchar with ColumnSize 200 and AllowDbNull False. The getter hands
                ' back the same String reference that was stored, and callers cannot change it in
                ' place because .NET strings are immutable.
                Dim ret_val As String = Me._Title

                Return ret_val
            End Get
            Set(ByVal Value As String)
                ' No length or null check is made. A 250-character title or Nothing is stored as
                ' is, and only the ColumnSize of 200 in the attribute records the limit.
                Me._Title = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access Edition column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="Edition", ColumnOrdinal:=0, ColumnSize:=50, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Edition() As String
            Get
                ' Nullable varchar of 50 characters. Nothing and an empty string stay distinct
                ' values here, and this class does not turn one into the other.
                Dim ret_val As String = Me._Edition

                Return ret_val
            End Get
            Set(ByVal Value As String)
                Me._Edition = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access Price column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="Price", ColumnOrdinal:=0, ColumnSize:=8, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property Price() As System.Nullable(Of Decimal)
            Get
                ' Mapped to a money column with SqlMoney as its provider type and ColumnSize 8.
                ' The Decimal field keeps whatever scale it is given, for example 12.345678, so
                ' any rounding to the column's storage happens outside this class.
                Dim ret_val As System.Nullable(Of Decimal) = Me._Price

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                ' No range check is made, so a negative price is stored like any other value.
                Me._Price = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access Binding column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="Binding", ColumnOrdinal:=0, ColumnSize:=50, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Binding() As String
            Get
                ' Free-text varchar of 50 characters that allows null. Neither the attribute nor
                ' the setter restricts it to a fixed set of values.
                Dim ret_val As String = Me._Binding

                Return ret_val
            End Get
            Set(ByVal Value As String)
                Me._Binding = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access NoOfQuantity column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="NoOfQuantity", ColumnOrdinal:=0, ColumnSize:=17, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
        Public Overridable Property NoOfQuantity() As System.Nullable(Of Decimal)
            Get
                ' Nullable decimal column with precision 18 and scale 0; its CoreDbType is decimal
                ' rather than numeric as on the keys. Quantities are carried as Decimal, so a
                ' value like 2.5 is kept here even though the column scale is 0.
                Dim ret_val As System.Nullable(Of Decimal) = Me._NoOfQuantity

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                ' No relation to MinimumQuantity is checked. NoOfQuantity 3 with MinimumQuantity 5
                ' is stored without complaint.
                Me._NoOfQuantity = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access MinimumQuantity column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Decimal], ColumnDescription:="", ColumnName:="MinimumQuantity", ColumnOrdinal:=0, ColumnSize:=17, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=18, NumericScale:=0, ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal), CoreDbType:="decimal")> _
        Public Overridable Property MinimumQuantity() As System.Nullable(Of Decimal)
            Get
                ' Same column shape as NoOfQuantity. In VB, comparing two Nullable(Of Decimal)
                ' values gives Nothing when either side is Nothing, and an If treats that as
                ' False. Callers comparing this with NoOfQuantity need to handle the missing case
                ' first.
                Dim ret_val As System.Nullable(Of Decimal) = Me._MinimumQuantity

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Decimal))
                Me._MinimumQuantity = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access Location1 column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="Location1", ColumnOrdinal:=0, ColumnSize:=50, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Location1() As String
            Get
                ' First of three parallel nullable varchar(50) location fields. Each is stored on
                ' its own, so Location2 can be filled while Location1 stays Nothing.
                Dim ret_val As String = Me._Location1

                Return ret_val
            End Get
            Set(ByVal Value As String)
                Me._Location1 = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access Location2 column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="Location2", ColumnOrdinal:=0, ColumnSize:=50, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Location2() As String
            Get
                ' Same metadata as Location1 and Location3 apart from ColumnName. A change to the
                ' size of a location column has to be made in each attribute separately.
                Dim ret_val As String = Me._Location2

                Return ret_val
            End Get
            Set(ByVal Value As String)
                Me._Location2 = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access Location3 column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="Location3", ColumnOrdinal:=0, ColumnSize:=50, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Location3() As String
            Get
                ' Last of the location fields. Like the others it has no default, so a
                ' default-constructed object returns Nothing here.
                Dim ret_val As String = Me._Location3

                Return ret_val
            End Get
            Set(ByVal Value As String)
                Me._Location3 = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access LibraryReferenceNo column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="LibraryReferenceNo", ColumnOrdinal:=0, ColumnSize:=50, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property LibraryReferenceNo() As String
            Get
                ' Non-null varchar of 50 characters, marked IsUnique False in the attribute, so
                ' this metadata does not exclude duplicate reference numbers.
                Dim ret_val As String = Me._LibraryReferenceNo

                Return ret_val
            End Get
            Set(ByVal Value As String)
                ' Stores Nothing as readily as text, even though AllowDbNull is False for this
                ' column.
                Me._LibraryReferenceNo = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access CreatedBy column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Int32], ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                ' Int32 column (ColumnSize 4, SqlInt32). Unlike the Decimal ids, it is limited to
                ' the Integer range, so a number above Integer.MaxValue cannot be held here.
                Dim ret_val As System.Nullable(Of Integer) = Me._CreatedBy

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._CreatedBy = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access CreatedOn column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                ' A datetime column with precision 23 and scale 3, so stored times keep
                ' milliseconds. The field accepts any DateTime, including DateTime.MinValue, which
                ' falls before the earliest value the SQL Server datetime type can hold.
                Dim ret_val As System.Nullable(Of DateTime) = Me._CreatedOn

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Nothing is not replaced with the current time, and the attribute's
                ' HasDefaultValue is False.
                Me._CreatedOn = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access LastModifyBy column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[Int32], ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
            Get
                ' Same Int32 shape as CreatedBy. The two are independent, and no code here updates
                ' LastModifyBy when other properties change.
                Dim ret_val As System.Nullable(Of Integer) = Me._LastModifyBy

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of Integer))
                Me._LastModifyBy = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access LastModifiedOn column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                ' No other setter in this class touches LastModifiedOn. It changes only when
                ' assigned directly or through the constructor.
                Dim ret_val As System.Nullable(Of DateTime) = Me._LastModifiedOn

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._LastModifiedOn = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access ISBN column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="ISBN", ColumnOrdinal:=0, ColumnSize:=20, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ISBN() As String
            Get
                ' varchar(20) that allows null and is not marked unique. The setter checks neither
                ' format nor checksum, so hyphens, spaces or text longer than 20 characters are
                ' all stored.
                Dim ret_val As String = Me._ISBN

                Return ret_val
            End Get
            Set(ByVal Value As String)
                Me._ISBN = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access DateOfPublication column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="DateOfPublication", ColumnOrdinal:=0, ColumnSize:=8, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property DateOfPublication() As System.Nullable(Of DateTime)
            Get
                ' A full datetime, not a date-only type. A publication known only by year still
                ' has to be given as a complete DateTime, for example 1 January of that year at
                ' midnight.
                Dim ret_val As System.Nullable(Of DateTime) = Me._DateOfPublication

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                Me._DateOfPublication = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access PlaceOfPublication column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.[String], ColumnDescription:="", ColumnName:="PlaceOfPublication", ColumnOrdinal:=0, ColumnSize:=50, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property PlaceOfPublication() As String
            Get
                ' Nullable varchar(50), kept as free text next to the PublisheId key. Nothing ties
                ' its value to the l_Publisher row.
                Dim ret_val As String = Me._PlaceOfPublication

                Return ret_val
            End Get
            Set(ByVal Value As String)
                Me._PlaceOfPublication = Value
            End Set
        End Property


        ''' <summary>
        ''' Public interface to access PurchaseDate column of table l_Item
        ''' </summary>
        <AdDbColumnInfo(DbType:=Data.DbType.DateTime, ColumnDescription:="", ColumnName:="PurchaseDate", ColumnOrdinal:=0, ColumnSize:=8, _
            IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
            DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
            IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
            NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property PurchaseDate() As System.Nullable(Of DateTime)
            Get
                ' Last column in both field and constructor order. It is independent of CreatedOn
                ' and DateOfPublication, and no ordering between those dates is checked.
                Dim ret_val As System.Nullable(Of DateTime) = Me._PurchaseDate

                Return ret_val
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Like every setter in the class, this one only replaces the backing field. Since
                ' each property is Overridable, an override in a subclass is where checks can be
                ' added.
                Me._PurchaseDate = Value
            End Set
        End Property

    End Class

End Namespace
