' Holds one row of the s_Loan table as a plain object: seven private fields, each exposed through
' an Overridable property whose getter and setter only return and store the value, with no checks
' or conversions. Each property carries an AdDbColumnInfo attribute that records the matching
' column's name, database type, size, nullability and key or foreign-key role, so the column facts
' sit beside the property rather than in its code. An instance can be built empty and filled
' property by property, or filled at once through the seven-argument constructor. No member reads
' another, so properties can be set in any order.
Imports System
Imports System.Data
Imports System.Data.SqlTypes

Namespace Model

    ''' <summary>
    ''' Contains The object Relational Mapping for [s_Loan]
    ''' </summary>
    Public Class s_Loan

#Region "Public Constructor"

        ''' <summary>
        ''' Create Instance of Loan's
        ''' </summary>
        Public Sub New()
            'create instance of Loan's
        End Sub

        ''' <summary>
        ''' Create Instance of Loan's
        ''' </summary>
        Public Sub New(ByVal loanid As Nullable(Of Integer), ByVal loandescription As String, ByVal allowancedeductionid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            ' Each argument is copied straight into its field in parameter order. Six of the seven
            ' arguments are Nullable(Of Integer) or Nullable(Of Date), so passing two of the same
            ' type in swapped positions, such as CreatedBy and LastModifyBy, still compiles and
            ' silently stores them under the wrong columns.
            _LoanID = loanid
            _LoanDescription = loandescription
            _AllowanceDeductionId = allowancedeductionid
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
        End Sub

#End Region

#Region " Column Information "

        ''' <summary>
        ''' Backing fields, one per column. The parameterless constructor leaves every Nullable
        ''' field with HasValue False and the String as Nothing until a setter or the full
        ''' constructor assigns a value.
        ''' </summary>
        Private _LoanID As Nullable(Of Integer)
        Private _LoanDescription As String
        Private _AllowanceDeductionId As Nullable(Of Integer)
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifyBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)

#End Region

#Region "Public Property"

        ''' <summary>
        ''' The attribute marks LoanID as the identity, auto-increment, read-only primary key, yet
        ''' the setter stores any value given, including Nothing. An object built with the
        ''' parameterless constructor therefore has no LoanID until one is assigned.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LoanID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LoanID() As Nullable(Of Integer)
            Get
                Return _LoanID
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LoanID = Value
            End Set
        End Property

        ''' <summary>
        ''' The attribute declares a varchar column of size 100 that disallows null, but the setter
        ''' checks neither length nor Nothing. A 120-character description, or none at all, is
        ''' stored in the field unchanged.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="LoanDescription", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property LoanDescription() As String
            Get
                Return _LoanDescription
            End Get
            Set(ByVal Value As String)
                _LoanDescription = Value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a foreign key to AllowanceDeductionID in s_AllowanceDeduction. The attribute
        ''' disallows null while the property type is Nullable(Of Integer), so callers, not this
        ''' class, must see that a value is set.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AllowanceDeductionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AllowanceDeductionID", FkTableName:="s_AllowanceDeduction", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AllowanceDeductionId() As Nullable(Of Integer)
            Get
                Return _AllowanceDeductionId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AllowanceDeductionId = Value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy and the three audit properties that follow all allow null in their attributes,
        ''' so leaving them without a value matches the declared columns. None of them is filled in
        ''' automatically here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property

        ''' <summary>
        ''' The datetime column keeps fractions of a second only to three decimal places (scale 3),
        ''' so finer parts of a Date are not kept once stored. Values before the year 1753, such as
        ''' Date.MinValue, fall outside the SQL Server datetime range.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _CreatedOn = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As Nullable(Of Integer)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifyBy = Value
            End Set
        End Property

        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of Date))
                _LastModifiedOn = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
