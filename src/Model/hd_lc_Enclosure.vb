' Holds one enclosure document record tied to an application record, as a plain data object whose
' properties mirror database columns. Each property simply reads or writes its private backing
' field. The AdDbColumnInfo attribute on each property records that column's name, database type,
' size, nullability and key role. Every value type is Nullable, so an unset value stays Nothing
' rather than becoming zero or a default date.
Imports Pelravia.Framework

Namespace Model
    Public Class hd_lc_Enclosure
        Inherits AdEntity

        ''' <summary>
        ''' Stays Nothing on a new object until the value is assigned. Its column attribute marks it
        ''' as an identity, auto-increment, read-only primary key.
        ''' </summary>
        Private _LCEnclosureId As System.Nullable(Of Int32)
        Private _LCApplicationId As System.Nullable(Of Int32)
        Private _EnclosureDoc As String
        Private _CreatedBy As System.Nullable(Of Int32)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Int32)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every field Nothing. Its column attributes mark LCApplicationId, EnclosureDoc,
        ''' CreatedBy and CreatedOn as not allowing database nulls, so those need values before the
        ''' object stands for a complete row.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Copies each argument into its matching field unchanged, with no checks. Arguments come
        ''' in the same order as the properties below, so a caller passing values positionally must
        ''' keep that order.
        ''' </summary>
        Public Sub New( _
          ByVal lcenclosureid As System.Nullable(Of Int32), _
          ByVal lcapplicationid As System.Nullable(Of Int32), _
          ByVal enclosuredoc As String, _
          ByVal createdby As System.Nullable(Of Int32), _
          ByVal createdon As System.Nullable(Of DateTime), _
          ByVal lastmodifiedby As System.Nullable(Of Int32), _
          ByVal lastmodifiedon As System.Nullable(Of DateTime) _
           )
            _LCEnclosureId = lcenclosureid
            _LCApplicationId = lcapplicationid
            _EnclosureDoc = enclosuredoc
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Every attribute in this file gives ColumnOrdinal 0, so the ordinal does not tell the
        ''' columns apart; ColumnName is the only field that does. This one is the key: identity,
        ''' auto-increment, primary key and read-only.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCEnclosureId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LCEnclosureId() As System.Nullable(Of Int32)
            Get
                Return _LCEnclosureId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _LCEnclosureId = Value
            End Set
        End Property
        ''' <summary>
        ''' Foreign key pointing at column LCApplicationId of table LCApplication. The database
        ''' column disallows null even though the property type accepts Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCApplicationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LCApplicationId", FkTableName:="LCApplication", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LCApplicationId() As System.Nullable(Of Int32)
            Get
                Return _LCApplicationId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _LCApplicationId = Value
            End Set
        End Property
        ''' <summary>
        ''' Maps to a varchar column of size 250 that disallows null. The setter does no length
        ''' check, so a longer string or Nothing is accepted here without error.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:=Nothing, ColumnName:="EnclosureDoc", ColumnOrdinal:=0, ColumnSize:=250, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property EnclosureDoc() As String
            Get
                Return _EnclosureDoc
            End Get
            Set(ByVal Value As String)
                _EnclosureDoc = Value
            End Set
        End Property
        ''' <summary>
        ''' Non-null int column. Unlike LCApplicationId, it carries no foreign-key metadata.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' SQL datetime column, 8 bytes, with precision 23 and scale 3, meaning three
        ''' fractional-second digits. It disallows null, so a record built with the parameterless
        ''' constructor still needs this set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property
        ''' <summary>
        ''' LastModifiedBy and LastModifiedOn are the only columns here marked AllowDbNull True. A
        ''' record that has never been modified can therefore leave both as Nothing, while the
        ''' Created pair cannot.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' Same datetime metadata as CreatedOn except that nulls are allowed.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Like every other setter here, this stores the value as given. Each property is
                ' Overridable, so a subclass may change that behaviour.
                _LastModifiedOn = Value
            End Set
        End Property
    End Class
End Namespace
