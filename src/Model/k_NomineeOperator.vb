' Holds one nominee or operator record tied to a locker issue, as a plain data object with one
' private field behind each public property. Each property carries an AdDbColumnInfoAttribute that
' describes its database column: name, type, size, nullability, and key or foreign-key links. Data
' enters through the all-fields constructor or the setters and leaves through the getters, with no
' validation, conversion or defaults on the way. Apart from its fields, the class keeps no state
' and needs no particular order of calls.
Imports AdApplicationBlock
Imports System.Data.SqlTypes
Imports Pelravia.Bank.Core

Namespace Model
    ''' <summary>
    ''' Every numeric and date member is Nullable so that a database NULL maps to Nothing rather
    ''' than to 0 or DateTime.MinValue. Properties are Overridable, so a subclass can intercept any
    ''' get or set.
    ''' </summary>
    Public Class k_NomineeOperator


#Region " Base Class Member Variables "



        ''' <summary>
        ''' The key field starts as Nothing on an object built with the empty constructor, and stays
        ''' so until someone sets it.
        ''' </summary>
        Private _NomineeOperatorId As Nullable(Of Integer)
        Private _LockerIssueId As Nullable(Of Integer)
        ''' <summary>
        ''' Strings carry no length check, although the column metadata gives a size of 100. An
        ''' over-long value is accepted here and only meets the column limit wherever the record is
        ''' written.
        ''' </summary>
        Private _NomineeName As String
        Private _Address As String
        Private _age As Nullable(Of Integer)
        Private _RelationId As Nullable(Of Integer)
        ''' <summary>
        ''' The matching column is char with a size of 1, so the stored code is expected to be a
        ''' single character. The setter does not enforce this.
        ''' </summary>
        Private _Type As String
        Private _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' The audit fields (CreatedBy, CreatedOn, LastModifyBy, LastModifiedOn) are only stored.
        ''' No member of this class fills them in.
        ''' </summary>
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifyBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)

#End Region

#Region "Default ( Empty ) Class Constuctor"
        ''' <summary>
        ''' default constructor
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

#Region "All Fields Constructor"
        ''' <summary>
        ''' Arguments are copied straight into fields by position. Seven parameters share the type
        ''' Nullable(Of Integer), so swapping createdby and lastmodifyby, for example, still
        ''' compiles and silently stores the wrong values. Call sites must follow this exact order.
        ''' </summary>
        Public Sub New(ByVal nomineeoperatorid As Nullable(Of Integer), ByVal lockerissueid As Nullable(Of Integer), ByVal nomineename As String, ByVal address As String, ByVal age As Nullable(Of Integer), ByVal relationid As Nullable(Of Integer), ByVal type As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))

            Me._NomineeOperatorId = nomineeoperatorid
            Me._LockerIssueId = lockerissueid
            Me._NomineeName = nomineename
            Me._Address = address
            Me._age = age
            Me._RelationId = relationid
            Me._Type = type
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifyBy = lastmodifyby
            Me._LastModifiedOn = lastmodifiedon
        End Sub
#End Region

#Region "Public Properties"

        ''' <summary>
        ''' The metadata marks this column as primary key, identity, auto-increment and read-only,
        ''' with AllowDbNull False. The CLR type is still nullable, and the setter accepts any
        ''' value, so nothing in the class itself stops a caller from assigning an id.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NomineeOperatorId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, _
        IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property NomineeOperatorId() As Nullable(Of Integer)
            Get
                ' Returns Nothing when no id has been assigned, so callers must check HasValue
                ' before reading Value.
                Return _NomineeOperatorId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _NomineeOperatorId = Value
            End Set
        End Property
        ''' <summary>
        ''' The metadata declares a foreign key to LockerIssueId in k_LockerIssue, linking each
        ''' nominee to one locker issue. The column allows NULL, so a nominee without a locker issue
        ''' can be represented.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LockerIssueId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LockerIssueId", _
        FkTableName:="k_LockerIssue", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LockerIssueId() As Nullable(Of Integer)
            Get
                Return _LockerIssueId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LockerIssueId = Value
            End Set
        End Property
        ''' <summary>
        ''' The metadata maps this property to a nullable varchar column of size 100. Nothing and an
        ''' empty string are both accepted by the setter.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="NomineeName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property NomineeName() As String
            Get
                Return _NomineeName
            End Get
            Set(ByVal Value As String)
                _NomineeName = Value
            End Set
        End Property
        ''' <summary>
        ''' Address has the same varchar size of 100 and nullability as NomineeName.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="Address", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Address() As String
            Get
                Return _Address
            End Get
            Set(ByVal Value As String)
                _Address = Value
            End Set
        End Property
        ''' <summary>
        ''' The property name keeps the lowercase spelling of its column, age, as given in
        ''' ColumnName. The column name comes from that argument, not from the property name.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="age", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property age() As Nullable(Of Integer)
            Get
                Return _age
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' No range check is made, so negative or zero ages are stored as given.
                _age = Value
            End Set
        End Property
        ''' <summary>
        ''' The metadata declares a foreign key to CodeId in b_Code, so the relation is held as a
        ''' code id rather than as text. Resolving it to a description needs a lookup against that
        ''' table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="RelationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="CodeId", _
        FkTableName:="b_Code", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property RelationId() As Nullable(Of Integer)
            Get
                Return _RelationId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _RelationId = Value
            End Set
        End Property
        ''' <summary>
        ''' The metadata maps Type to a char column of size 1 that allows NULL.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.[String], ColumnDescription:="", ColumnName:="Type", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="char")> _
        Public Overridable Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal Value As String)
                _Type = Value
            End Set
        End Property
        ''' <summary>
        ''' CreatedBy and LastModifyBy are plain int columns with no foreign key declared in their
        ''' metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' The metadata gives datetime with precision 23 and scale 3, the shape of a SQL Server
        ''' datetime value, with SqlDateTime as the provider type.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property
        ''' <summary>
        ''' The property and column name is LastModifyBy, which differs in form from LastModifiedOn.
        ''' Any mapping by name must use these exact spellings.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As Nullable(Of Integer)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifyBy = Value
            End Set
        End Property
        ''' <summary>
        ''' LastModifiedOn uses the same datetime metadata as CreatedOn. It is Nothing until
        ''' something assigns it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
        IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
        HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
        FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                ' As with every setter in the class, the value is stored as given, with no check
                ' against CreatedOn or any other field.
                _LastModifiedOn = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
