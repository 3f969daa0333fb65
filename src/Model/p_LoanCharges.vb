' Holds one row of a loan-charges table as a plain in-memory object, with one nullable field per
' column. Each public property reads or writes its backing field directly, with no checks or
' conversions. Each property also carries an AdDbColumnInfoAttribute recording the column's name,
' database type, size, nullability and key or foreign-key role, as metadata that other code can
' read from the type. An instance is either built empty and filled property by property, or built
' in one step through the nine-argument constructor. Instances share no state.
Namespace Model
''' <summary>
''' Every property is Overridable, so a subclass can replace any getter or setter while keeping the
''' column metadata declared here.
''' </summary>
Public Class p_LoanCharges

    ''' <summary>
    ''' Each field starts as Nothing until assigned. Every value-type field is Nullable, so it can
    ''' still hold Nothing even where the matching attribute says AllowDbNull:=False; this class
    ''' does not enforce that flag.
    ''' </summary>
    Private _LoanChargesId As Nullable(Of Integer)
    Private _LoanTypeId As Nullable(Of Integer)
    Private _ChargesTypeId As Nullable(Of Integer)
    Private _Remarks As String
    Private _Status As Nullable(Of Integer)
    Private _CreatedBy As Nullable(Of Integer)
    Private _CreatedOn As Nullable(Of Date)
    Private _LastModifiedBy As Nullable(Of Integer)
    Private _LastModifiedOn As Nullable(Of Date)

    ''' <summary>
    ''' Leaves all nine fields as Nothing, for callers that create the object first and then set
    ''' only the properties they need.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are positional and six of them share the type Integer?. Passing loantypeid and
    ''' chargestypeid in swapped order still compiles but stores each id under the other column, so
    ''' callers must follow the field order exactly.
    ''' </summary>
    Public Sub New(ByVal loanchargesid As System.Nullable(Of Integer), ByVal loantypeid As System.Nullable(Of Integer), ByVal chargestypeid As System.Nullable(Of Integer), ByVal remarks As String, ByVal status As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
        Me._LoanChargesId = loanchargesid
        Me._LoanTypeId = loantypeid
        Me._ChargesTypeId = chargestypeid
        Me._Remarks = remarks
        Me._Status = status
        Me._CreatedBy = createdby
        Me._CreatedOn = createdon
        Me._LastModifiedBy = lastmodifiedby
        Me._LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' Marked as primary key, identity, auto-increment and read-only, which records that the
    ''' database produces this value. The setter below still accepts any value, so that intent lives
    ''' only in this metadata.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
     DbType:=DbType.Int32, _
     ColumnName:="LoanChargesId", _
     ColumnSize:=4, _
     DataType:=GetType(Integer), _
     HasDefaultValue:=False, _
     IsPrimaryKey:=True, _
     IsIdentity:=True, _
     AllowDbNull:=False, _
     IsReadOnly:=True, _
     NumericPrecision:=10, _
     ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int", _
     IsUnique:=False, _
     IsKey:=False, _
     IsAutoIncrement:=True, _
     ColumnDescription:="", _
     ColumnOrdinal:=0, _
     DataTypeName:=Nothing, _
     DefaultValue:=Nothing, _
     IsForeignKey:=False, _
     FkColumnName:=Nothing, _
     FkTableName:=Nothing, _
     NumericScale:=255)> _
    Public Overridable Property LoanChargesId() As Nullable(Of Integer)
        Get
            Return Me._LoanChargesId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Assigns with no check, so Nothing or any integer can be stored even though the
            ' column is flagged identity and read-only.
            Me._LoanChargesId = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key pointing at the LoanTypeId column of p_LoanType; the column is declared
    ''' non-null, but nothing here checks that the id exists or is set.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=DbType.Int32, _
      ColumnName:="LoanTypeId", _
      ColumnSize:=4, _
      DataType:=GetType(Integer), _
      HasDefaultValue:=False, _
      IsPrimaryKey:=False, _
      IsIdentity:=False, _
      AllowDbNull:=False, _
      IsReadOnly:=False, _
      NumericPrecision:=10, _
      ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
      CoreDbType:="int", _
      IsUnique:=False, _
      IsKey:=False, _
      IsAutoIncrement:=False, _
      IsForeignKey:=True, _
      FkColumnName:="LoanTypeId", _
      FkTableName:="p_LoanType", _
      ColumnDescription:="", _
      ColumnOrdinal:=0, _
      DataTypeName:=Nothing, _
      DefaultValue:=Nothing, _
      NumericScale:=255)> _
      Public Overridable Property LoanTypeId() As Nullable(Of Integer)
        Get
            ' Returns Nothing when the id was never assigned, so callers that need a value must
            ' test HasValue first.
            Return Me._LoanTypeId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._LoanTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' Foreign key pointing at the ChargesTypeId column of p_ChargesType; like LoanTypeId, it is
    ''' declared non-null in the database but unchecked in this class.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
      DbType:=DbType.Int32, _
      ColumnName:="ChargesTypeId", _
      ColumnSize:=4, _
      DataType:=GetType(Integer), _
      HasDefaultValue:=False, _
      IsPrimaryKey:=False, _
      IsIdentity:=False, _
      AllowDbNull:=False, _
      IsReadOnly:=False, _
      NumericPrecision:=10, _
      ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
      CoreDbType:="int", _
      IsUnique:=False, _
      IsKey:=False, _
      IsAutoIncrement:=False, _
      IsForeignKey:=True, _
      FkColumnName:="ChargesTypeId", _
      FkTableName:="p_ChargesType", _
      ColumnDescription:="", _
      ColumnOrdinal:=0, _
      DataTypeName:=Nothing, _
      DefaultValue:=Nothing, _
      NumericScale:=255)> _
      Public Overridable Property ChargesTypeId() As Nullable(Of Integer)
        Get
            ' Returns Nothing when unset, the same as LoanTypeId.
            Return Me._ChargesTypeId
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._ChargesTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' The only reference-typed column. It is a varchar of at most 255 characters and allows
    ''' database null. The setter below does not trim or truncate, so a longer string is kept in
    ''' memory unchanged.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
     DbType:=DbType.String, _
     ColumnName:="Remarks", _
     ColumnSize:=255, _
     DataType:=GetType(String), _
     HasDefaultValue:=False, _
     IsPrimaryKey:=False, _
     IsIdentity:=False, _
     AllowDbNull:=True, _
     IsReadOnly:=False, _
     NumericPrecision:=255, _
     ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), _
     CoreDbType:="varchar", _
     IsUnique:=False, _
     IsKey:=False, _
     IsAutoIncrement:=False, _
     ColumnDescription:="", _
     ColumnOrdinal:=0, _
     DataTypeName:=Nothing, _
     DefaultValue:=Nothing, _
     IsForeignKey:=False, _
     FkColumnName:=Nothing, _
     FkTableName:=Nothing, _
     NumericScale:=255)> _
    Public Overridable Property Remarks() As String
        Get
            ' Returns whatever string was last assigned, including Nothing or an empty string,
            ' which are kept as distinct values.
            Return Me._Remarks
        End Get
        Set(ByVal value As String)
            Me._Remarks = value
        End Set
    End Property

    ''' <summary>
    ''' Declared non-null with no default value recorded, so a row written from this object needs
    ''' Status assigned beforehand.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
     DbType:=DbType.Int32, _
     ColumnName:="Status", _
     ColumnSize:=4, _
     DataType:=GetType(Integer), _
     HasDefaultValue:=False, _
     IsPrimaryKey:=False, _
     IsIdentity:=False, _
     AllowDbNull:=False, _
     IsReadOnly:=False, _
     NumericPrecision:=10, _
     ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int", _
     IsUnique:=False, _
     IsKey:=False, _
     IsAutoIncrement:=False, _
     ColumnDescription:="", _
     ColumnOrdinal:=0, _
     DataTypeName:=Nothing, _
     DefaultValue:=Nothing, _
     IsForeignKey:=False, _
     FkColumnName:=Nothing, _
     FkTableName:=Nothing, _
     NumericScale:=255)> _
    Public Overridable Property Status() As Nullable(Of Integer)
        Get
            ' Returns Nothing when Status was never assigned.
            Return Me._Status
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._Status = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable audit column for the creator's id; no default is recorded for it.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
     DbType:=DbType.Int32, _
     ColumnName:="CreatedBy", _
     ColumnSize:=4, _
     DataType:=GetType(Integer), _
     HasDefaultValue:=False, _
     IsPrimaryKey:=False, _
     IsIdentity:=False, _
     AllowDbNull:=True, _
     IsReadOnly:=False, _
     NumericPrecision:=10, _
     ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int", _
     IsUnique:=False, _
     IsKey:=False, _
     IsAutoIncrement:=False, _
     ColumnDescription:="", _
     ColumnOrdinal:=0, _
     DataTypeName:=Nothing, _
     DefaultValue:=Nothing, _
     IsForeignKey:=False, _
     FkColumnName:=Nothing, _
     FkTableName:=Nothing, _
     NumericScale:=255)> _
    Public Overridable Property CreatedBy() As Nullable(Of Integer)
        Get
            Return Me._CreatedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._CreatedBy = value
        End Set
    End Property

    ''' <summary>
    ''' The only column in this class flagged HasDefaultValue, with DefaultValue set to 0 in the
    ''' metadata. The property itself supplies no default and stays Nothing until it is set.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
     DbType:=DbType.DateTime, _
     ColumnName:="CreatedOn", _
     ColumnSize:=8, _
     DataType:=GetType(Date), _
     HasDefaultValue:=True, _
     DefaultValue:=0, _
     IsPrimaryKey:=False, _
     IsIdentity:=False, _
     AllowDbNull:=True, _
     IsReadOnly:=False, _
     NumericPrecision:=23, _
     NumericScale:=3, _
     ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), _
     CoreDbType:="datetime", _
     IsUnique:=False, _
     IsKey:=False, _
     IsAutoIncrement:=False, _
     ColumnDescription:="", _
     ColumnOrdinal:=0, _
     DataTypeName:=Nothing, _
     IsForeignKey:=False, _
     FkColumnName:=Nothing, _
     FkTableName:=Nothing)> _
    Public Overridable Property CreatedOn() As Nullable(Of Date)
        Get
            ' Returns the stored Date? unchanged, with no time-zone or precision adjustment.
            Return Me._CreatedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            Me._CreatedOn = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable audit column for the last modifier's id, paired with LastModifiedOn below; the two
    ''' are set independently, and nothing keeps them in step.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
     DbType:=DbType.Int32, _
     ColumnName:="LastModifiedBy", _
     ColumnSize:=4, _
     DataType:=GetType(Integer), _
     HasDefaultValue:=False, _
     IsPrimaryKey:=False, _
     IsIdentity:=False, _
     AllowDbNull:=True, _
     IsReadOnly:=False, _
     NumericPrecision:=10, _
     ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), _
     CoreDbType:="int", _
     IsUnique:=False, _
     IsKey:=False, _
     IsAutoIncrement:=False, _
     ColumnDescription:="", _
     ColumnOrdinal:=0, _
     DataTypeName:=Nothing, _
     DefaultValue:=Nothing, _
     IsForeignKey:=False, _
     FkColumnName:=Nothing, _
     FkTableName:=Nothing, _
     NumericScale:=255)> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
        Get
            ' Returns Nothing for a row that has never been modified or whose value was not
            ' loaded.
            Return Me._LastModifiedBy
        End Get
        Set(ByVal value As Nullable(Of Integer))
            Me._LastModifiedBy = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike CreatedOn, this column records no default value, so it stays Nothing unless a caller
    ''' assigns it.
    ''' </summary>
    <AdDbColumnInfoAttribute( _
     DbType:=DbType.DateTime, _
     ColumnName:="LastModifiedOn", _
     ColumnSize:=8, _
     DataType:=GetType(Date), _
     HasDefaultValue:=False, _
     IsPrimaryKey:=False, _
     IsIdentity:=False, _
     AllowDbNull:=True, _
     IsReadOnly:=False, _
     NumericPrecision:=23, _
     NumericScale:=3, _
     ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), _
     CoreDbType:="datetime", _
     IsUnique:=False, _
     IsKey:=False, _
     IsAutoIncrement:=False, _
     ColumnDescription:="", _
     ColumnOrdinal:=0, _
     DataTypeName:=Nothing, _
     DefaultValue:=Nothing, _
     IsForeignKey:=False, _
     FkColumnName:=Nothing, _
     FkTableName:=Nothing)> _
    Public Overridable Property LastModifiedOn() As Nullable(Of Date)
        Get
            ' Returns the stored Date? unchanged.
            Return Me._LastModifiedOn
        End Get
        Set(ByVal value As Nullable(Of Date))
            ' No check orders this value against CreatedOn; any date, or Nothing, is accepted.
            Me._LastModifiedOn = value
        End Set
    End Property

End Class
End Namespace
