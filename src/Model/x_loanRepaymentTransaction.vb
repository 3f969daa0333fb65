' Holds one loan-repayment transaction record as eight nullable values: its own key, the linked
' repayment, transaction and ledger ids, and created/modified audit fields. Each property passes
' straight through to a private backing field. Each also carries an AdDbColumnInfo attribute
' giving the database column's type, size, nullability and key or foreign-key role, for code that
' maps rows to this object. Build one either empty and set properties one at a time, or with all
' eight values passed to the full constructor.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports TrashBank.Dao
Imports Pelravia.Common.ObjectTracking

Namespace Model

    ''' <summary>
    ''' Properties are Overridable, so a subclass can intercept any get or set. The class enforces
    ''' none of the column rules its attributes describe; for example, Nothing is stored in
    ''' TransactionId even though that column is marked not null.
    ''' </summary>
    Public Class x_loanRepaymentTransaction
	
#Region "--Constructors--"

        ''' <summary>
        ''' Leaves every field as Nothing (HasValue False), for callers that fill properties one by
        ''' one afterwards.
        ''' </summary>
        Public Sub New()
            ' Empty Public Sub New
        End Sub

        ''' <summary>
        ''' Arguments follow the field order: key, repayment id, transaction id, ledger id, then the
        ''' created and modified audit pairs. Passing them positionally in another order silently
        ''' swaps values, since most share the Integer type.
        ''' </summary>
        Public Sub New(ByVal loanrepaymenttransactionid As Nullable(Of Integer), ByVal loanrepaymentid As Nullable(Of Integer), ByVal transactionid As Nullable(Of Integer), ByVal ledgerid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            ' Writes the backing field directly rather than through the Overridable setter, so a
            ' subclass override of that setter does not run during construction; the same holds
            ' for every assignment below.
            Me._loanRepaymentTransactionID = loanrepaymenttransactionid
            Me._loanRepaymentID = loanrepaymentid
            Me._TransactionId = transactionid
            Me._LedgerId = ledgerid
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#End Region
	
#Region "--Public Properties--"
		
		Private _loanRepaymentTransactionID As Nullable(Of Integer)
        ''' <summary>
        ''' Marks this column as the primary key, identity, auto-increment, read-only and not null.
        ''' The property is still Nothing until something assigns it, for instance on an object that
        ''' has not been saved yet.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="loanRepaymentTransactionID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property loanRepaymentTransactionID() As Nullable(Of Integer)
            Get
                Return _loanRepaymentTransactionID
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Any value is accepted here, despite the read-only flag in the attribute above;
                ' only the metadata records that restriction.
                _loanRepaymentTransactionID = value
            End Set
        End Property
		
		Private _loanRepaymentID As Nullable(Of Integer)
        ''' <summary>
        ''' The only foreign key in the class: it points at the loanRepaymentID column of
        ''' x_loanRepayment and allows null, so a record can exist with no repayment linked.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="loanRepaymentID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="loanRepaymentID", FkTableName:="x_loanRepayment", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property loanRepaymentID() As Nullable(Of Integer)
            Get
                Return _loanRepaymentID
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _loanRepaymentID = value
            End Set
        End Property
		
		Private _TransactionId As Nullable(Of Integer)
        ''' <summary>
        ''' The column is declared not null while the property type is nullable. Nothing therefore
        ''' means "not yet set", and the requirement lives only in the attribute.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransactionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property TransactionId() As Nullable(Of Integer)
            Get
                Return _TransactionId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' No range or existence check is made; zero or a negative id is stored as given.
                _TransactionId = value
            End Set
        End Property
		
		Private _LedgerId As Nullable(Of Integer)
        ''' <summary>
        ''' Nullable int column that, unlike loanRepaymentID, is not declared a foreign key in its
        ''' metadata.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LedgerId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LedgerId() As Nullable(Of Integer)
            Get
                Return _LedgerId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LedgerId = value
            End Set
        End Property
		
		Private _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' First of four audit columns; all four allow null and declare no default value, so
        ''' nothing is filled in unless a caller sets it.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property
		
		Private _CreatedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' Maps to a SQL datetime column (precision 23, scale 3). Values are held as SqlDateTime,
        ''' which rounds to .000, .003 or .007 seconds, so a DateTime with 1 ms set here can read
        ''' back as 0 ms.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' Stored as given, including its DateTimeKind; no conversion to local or universal
                ' time happens in this class.
                _CreatedOn = value
            End Set
        End Property
		
		Private _LastModifiedBy As Nullable(Of Integer)
        ''' <summary>
        ''' Same int, nullable shape as CreatedBy.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property
		
		Private _LastModifiedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' Same datetime metadata and millisecond rounding as CreatedOn.
        ''' </summary>
        <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' Like every setter here, this neither raises a change notification nor marks the
                ' object as modified; it only replaces the field.
                _LastModifiedOn = value
            End Set
        End Property
		
#End Region

    End Class

End Namespace
