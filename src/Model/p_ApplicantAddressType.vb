' Holds one row of an applicant address type table as a plain in-memory object with no behaviour
' of its own. Ten private fields each back one overridable property. Each property carries an
' AdDbColumnInfo attribute that describes its column's SQL type, size, nullability and key flags.
' An instance is filled either by the parameterless constructor followed by property setters, or
' in one step by the ten-argument constructor. No member validates or converts a value, so the
' column limits in the attributes are enforced, if at all, by whatever code reads those attributes
' or by the database.
Imports System

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a subclass can wrap any getter or setter. Code that reads
    ''' the attributes through reflection sees whatever attributes the override declares.
    ''' </summary>
    Public Class p_ApplicantAddressType

        ''' <summary>
        ''' The nullable type lets an object exist before the database has assigned its identity
        ''' value. A newly built instance therefore carries Nothing here until it is saved and
        ''' reloaded, or until the key is set by hand.
        ''' </summary>
        Private _ApplicantAddressTypeId As System.Nullable(Of Integer)

        Private _Code As String

        Private _Name As String

        ''' <summary>
        ''' Nullable because the SeqNo column allows database nulls. Nothing here means no sequence
        ''' value, which is different from zero.
        ''' </summary>
        Private _SeqNo As System.Nullable(Of Integer)

        Private _Remarks As String

        ''' <summary>
        ''' Kept nullable even though its column is marked non-null, so an instance can hold Nothing
        ''' that the database would refuse.
        ''' </summary>
        Private _Status As System.Nullable(Of Integer)

        Private _CreatedBy As System.Nullable(Of Integer)

        ''' <summary>
        ''' Audit fields: the two By fields hold integers and the two On fields hold dates. Nothing
        ''' in this class fills them automatically, so whoever saves the object decides their
        ''' values.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of Date)

        Private _LastModifiedBy As System.Nullable(Of Integer)

        Private _LastModifiedOn As System.Nullable(Of Date)

        ''' <summary>
        ''' Leaves every field at Nothing. Use it when filling properties one by one, for example
        ''' when mapping a data reader row column by column.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Parameters follow the same order as the field declarations and the table's column list.
        ''' A positional caller that swaps two arguments of the same type, such as createdby and
        ''' lastmodifiedby, compiles cleanly but stores the values in the wrong fields.
        ''' </summary>
        Public Sub New(ByVal applicantaddresstypeid As System.Nullable(Of Integer), ByVal code As String, ByVal name As String, ByVal seqno As System.Nullable(Of Integer), ByVal remarks As String, ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
            Me._ApplicantAddressTypeId = applicantaddresstypeid
            Me._Code = code
            Me._Name = name
            Me._SeqNo = seqno
            Me._Remarks = remarks
            Me._Status = status
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The attribute marks this as the identity, auto-increment, read-only primary key that
        ''' allows no nulls. The setter below still accepts any value, including Nothing, so code
        ''' that persists the object must honour IsReadOnly itself and leave this column out of
        ''' inserts and updates.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ApplicantAddressTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property ApplicantAddressTypeId() As System.Nullable(Of Integer)
            Get
                Return Me._ApplicantAddressTypeId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Value and value name the same setter parameter, because Visual Basic identifiers
                ' are case-insensitive. The same holds in every setter below.
                Me._ApplicantAddressTypeId = Value
            End Set
        End Property

        ''' <summary>
        ''' ColumnSize 10 is the varchar length. The setter keeps longer strings unchanged, so any
        ''' length rule for this column has to be applied before a save.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="Code", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Code() As String
            Get
                Return Me._Code
            End Get
            Set(ByVal value As String)
                Me._Code = Value
            End Set
        End Property

        ''' <summary>
        ''' The same pattern as Code, with a varchar length of 100. The setter neither truncates nor
        ''' rejects longer input.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="Name", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = Value
            End Set
        End Property

        ''' <summary>
        ''' A nullable integer column with no declared default. A sequence number left unset is
        ''' stored as database null, not as zero.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="SeqNo", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property SeqNo() As System.Nullable(Of Integer)
            Get
                Return Me._SeqNo
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._SeqNo = Value
            End Set
        End Property

        ''' <summary>
        ''' The longest text column on this type, a varchar of 255. Like the other strings, Nothing
        ''' and an empty string are kept as distinct values.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Remarks() As String
            Get
                Return Me._Remarks
            End Get
            Set(ByVal value As String)
                Me._Remarks = Value
            End Set
        End Property

        ''' <summary>
        ''' The attribute has AllowDbNull set to False, while the property type still accepts
        ''' Nothing. An unset Status therefore passes through this class unchanged, and the
        ''' constraint is met only when a caller assigns a value before saving.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="Status", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property Status() As System.Nullable(Of Integer)
            Get
                Return Me._Status
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._Status = Value
            End Set
        End Property

        ''' <summary>
        ''' Together with CreatedOn, this records who created the row. It is never set in this class
        ''' beyond the constructor and setter.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' This is the only attribute here with HasDefaultValue set to True. Code that reads the
        ''' attribute can use that flag to omit an unset CreatedOn and let the column default apply.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As System.Nullable(Of Date)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._CreatedOn = Value
            End Set
        End Property

        ''' <summary>
        ''' Paired with LastModifiedOn. Neither of these is updated automatically when another
        ''' property changes.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LastModifiedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' Unlike CreatedOn, this column declares no default value. If a caller does not set this
        ''' property, the stored value is exactly what the object holds, which may be database null.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn() As System.Nullable(Of Date)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                Me._LastModifiedOn = Value
            End Set
        End Property

    End Class

End Namespace
