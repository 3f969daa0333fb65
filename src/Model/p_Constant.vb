' Holds one row of a constants table as a plain in-memory object, with one private field and one
' Overridable property per column. Each property carries an AdDbColumnInfoAttribute that records
' the column's name, database type, size, nullability and key or identity flags, so code reading
' those attributes can map the object to its column without a separate schema. Values enter either
' property by property after the parameterless constructor, or all at once through the full
' constructor. No member validates or converts anything; whatever is assigned is stored and
' returned unchanged.
Imports System.ComponentModel

Namespace Model
    Public Class p_Constant

#Region " Variables and Properties  "

        ''' <summary>
        ''' Nullable so an object not yet saved can hold no key; the attribute on ConstantId marks
        ''' the column as identity, auto-increment, primary key and read-only, so the database
        ''' assigns the value.
        ''' </summary>
        Private _ConstantId As Nullable(Of Int32)
        Private _Code As String
        Private _Name As String
        Private _Remarks As String
        ''' <summary>
        ''' Status is Nullable here even though its attribute sets AllowDbNull:=False, so Nothing
        ''' can be held in memory and nothing in this class rejects it.
        ''' </summary>
        Private _Status As Nullable(Of Int32)
        ''' <summary>
        ''' The four audit fields (CreatedBy, CreatedOn, LastModifiedBy, LastModifiedOn) are all
        ''' marked AllowDbNull:=True, so leaving them as Nothing matches what the column allows.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' ColumnSize:=4 and NumericPrecision:=10 describe a SQL int, which is why the property
        ''' type is Int32 and the provider type is SqlInt32.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="ConstantId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property ConstantId() As Nullable(Of Int32)
            Get
                Return _ConstantId
            End Get
            Set(Value As Nullable(Of Int32))
                ' The setter stores the value as given, so a caller can overwrite an identity key
                ' the attribute marks read-only; nothing here stops it.
                _ConstantId = value
            End Set
        End Property

        ''' <summary>
        ''' ColumnSize:=10 is the varchar limit, but the setter does not check length, so a longer
        ''' Code is kept in memory unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Code() As String
            Get
                Return _Code
            End Get
            Set(Value As String)
                _Code = value
            End Set
        End Property

        ''' <summary>
        ''' Name shares the varchar mapping of Code with a limit of 100 and AllowDbNull:=False, yet
        ''' a Nothing value is still accepted by the property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(Value As String)
                _Name = value
            End Set
        End Property

        ''' <summary>
        ''' Remarks is the only string column marked AllowDbNull:=True, so Nothing here agrees with
        ''' the column, which has a limit of 255 characters.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.[String], ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(Value As String)
                _Remarks = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property Status() As Nullable(Of Int32)
            Get
                Return _Status
            End Get
            Set(Value As Nullable(Of Int32))
                _Status = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(Value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' The DateTime properties map to SQL datetime, so SqlDateTime is the provider type; its
        ''' range and precision are narrower than .NET DateTime.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(Value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(Value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedOn uses the same datetime mapping as CreatedOn, and this class never fills
        ''' either value; both hold only what callers assign.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(Value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

#End Region

#Region " Constructor "

        ''' <summary>
        ''' Leaves every field as Nothing, so an object built this way has no key, no Status and no
        ''' audit data until properties are set.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Takes one argument per column in the same order as the fields, so a caller passing
        ''' positional arguments must keep that order; for example, swapping createdby and
        ''' lastmodifiedby still compiles because both are Nullable(Of Int32).
        ''' </summary>
        Public Sub New(constantid As Nullable(Of Int32), code As String, name As String, remarks As String, status As Nullable(Of Int32), createdby As Nullable(Of Int32), createdon As Nullable(Of DateTime), lastmodifiedby As Nullable(Of Int32), lastmodifiedon As Nullable(Of DateTime))

            ' The arguments go straight into the backing fields rather than through the
            ' properties, so an override of any Overridable setter in a derived class is not run
            ' during this constructor.
            _ConstantId = constantid
            _Code = code
            _Name = name
            _Remarks = remarks
            _Status = status
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

    End Class
End Namespace
