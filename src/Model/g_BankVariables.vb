' Holds one named bank setting as an entity: a text name, a text value, an optional description
' and four audit fields recording who created and last changed it and when. Each public property
' is overridable and simply wraps a private field. Each also carries an AdDbColumnInfoAttribute
' describing its database column (name, size, type, nullability, key and identity flags), which
' code reflecting over the type can read. The class validates nothing: limits in those attributes,
' such as sizes or non-null columns, are not checked by any getter or setter shown here.
Imports Pelravia.Bank.Model

Namespace Model
    Public Class g_BankVariables
        Inherits AdEntity
        ''' <summary>
        ''' Nullable, so an object built with the empty constructor has no id until one is assigned;
        ''' its attribute marks the column as identity, auto increment, primary key and read only.
        ''' </summary>
        Private _BankVariableId As Nullable(Of Int32)
        Private _Name As String
        Private _Value As String
        Private _Description As String
        ''' <summary>
        ''' Audit fields are nullable to match columns that allow database nulls, and nothing in
        ''' this class fills them in automatically.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every field Nothing (null ids, dates and strings), so values must be set
        ''' afterwards through the properties.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Assigns all eight fields in parameter order. Name, value and description are all String,
        ''' so passing them in the wrong order still compiles and silently stores, for example, the
        ''' value in Name.
        ''' </summary>
        Public Sub New(ByVal bankvariableid As Nullable(Of Int32), ByVal name As String, ByVal value As String, _
                        ByVal description As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), _
                        ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _BankVariableId = bankvariableid
            _Name = name
            _Value = value
            _Description = description
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
        ''' <summary>
        ''' The column is declared non-null, identity and read only, yet the property is nullable
        ''' and writable; the attribute only describes the column and the setter accepts any value.
        ''' ColumnOrdinal is 0 on every property here, so the ordinal gives no ordering among
        ''' columns; ColumnName is what tells them apart.
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnDescription:="", ColumnName:="BankVariableId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), DbType:=System.Data.DbType.Int32, IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property BankVariableId() As Nullable(Of Int32)
            Get
                Return _BankVariableId
            End Get
            Set(ByVal vValue As  Nullable(Of Int32))
                _BankVariableId = vValue
            End Set
        End Property
        ''' <summary>
        ''' The column description asks for upper case without spaces, with at most 100 characters,
        ''' but the setter stores input as given: "max limit" stays lower case with its space.
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnDescription:="Should be in Upper Case without space", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), DbType:=System.Data.DbType.String, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal vValue As  String)
                _Name = vValue
            End Set
        End Property
        ''' <summary>
        ''' Value is a string of up to 100 characters, so a number or date kept here is text and
        ''' must be converted by whoever reads it.
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnDescription:="Parameter Value", ColumnName:="Value", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), DbType:=System.Data.DbType.String, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Value() As String
            Get
                Return _Value
            End Get
            Set(ByVal vValue As  String)
                _Value = vValue
            End Set
        End Property
        ''' <summary>
        ''' Description is the only text column declared as allowing database null, with a size of
        ''' 1000 rather than 100.
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=1000, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), DbType:=System.Data.DbType.String, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal vValue As  String)
                _Description = vValue
            End Set
        End Property
        ''' <summary>
        ''' An integer user id; nothing in this class checks that it refers to an existing user, and
        ''' the attribute declares no foreign key.
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnDescription:="Holds the user id who entered the record.", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), DbType:=System.Data.DbType.Int32, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal vValue As  Nullable(Of Int32))
                _CreatedBy = vValue
            End Set
        End Property
        ''' <summary>
        ''' Mapped to SQL datetime, whose SqlDateTime type covers a narrower range than .NET
        ''' DateTime, so a value such as DateTime.MinValue cannot be stored in this column.
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnDescription:="Holds the date on which record created.", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), DbType:=System.Data.DbType.DateTime, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal vValue As  Nullable(Of DateTime))
                _CreatedOn = vValue
            End Set
        End Property
        ''' <summary>
        ''' Set independently of the other properties; changing Name or Value does not update
        ''' LastModifiedBy or LastModifiedOn.
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnDescription:="Holds the user id who recently modified the record.", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), DbType:=System.Data.DbType.Int32, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal vValue As  Nullable(Of Int32))
                _LastModifiedBy = vValue
            End Set
        End Property
        ''' <summary>
        ''' Same datetime mapping and range limits as CreatedOn, and likewise never filled in by the
        ''' class itself.
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnDescription:="Holds the date on which record last modified.", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), DbType:=System.Data.DbType.DateTime, IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal vValue As  Nullable(Of DateTime))
                _LastModifiedOn = vValue
            End Set
        End Property
    End Class
End Namespace
