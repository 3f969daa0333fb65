' Holds one row of an exception record in memory. The row has an identity key, the exception's
' date, a transaction number, a details text and four audit values recording who created and last
' modified it and when. Each value lives in a private backing field and is reached through an
' Overridable property. That property's AdDbColumnInfoAttribute describes the matching column: its
' SQL type, size, nullability and key flags. No member validates, converts or relates values;
' every getter returns its field unchanged and every setter overwrites it.
Imports System
Imports AdDatabaseAccess
Imports AdDataAccessComponent

Namespace Model
	''' <summary>
	''' Entity class which is mapped to the table in the database
	''' </summary>	
	Public Class x_Exception
		''' <summary>
		''' Default constructor. Must be present to enable the data access component 
		''' to create instances of this Entity dynamically
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Constructor with parameters to initialize the object.
		''' </summary>
		Public Sub New(
        ByVal exceptionid as System.Nullable(Of Int32) , 
        ByVal exceptiondate as System.Nullable(Of DateTime) , 
        ByVal transactionnumber as System.Nullable(Of Int32) , 
        ByVal exceptiondetails as String , 
        ByVal createdby as System.Nullable(Of Int32) , 
        ByVal createdon as System.Nullable(Of DateTime) , 
        ByVal lastmodifiedby as System.Nullable(Of Int32) , 
        ByVal lastmodifiedon as System.Nullable(Of DateTime) )
            ' Copies each argument into its backing field without checks, so Nothing for any
            ' argument leaves that value empty. For example, New(Nothing, Now, 42, "Timeout", 1,
            ' Now, Nothing, Nothing) gives ExceptionId.HasValue = False and leaves both
            ' last-modified values empty.
            _ExceptionId = exceptionid
            _ExceptionDate = exceptiondate
            _TransactionNumber = transactionnumber
            _ExceptionDetails = exceptiondetails
            ' The arguments are positional and several share a type (four Nullable(Of Int32), four
            ' Nullable(Of DateTime)), so swapping createdby with lastmodifiedby, or createdon with
            ' exceptiondate, still compiles and silently stores values in the wrong fields.
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
        
        ''' <summary>
        ''' Every field except the String is a Nullable(Of T), so after the parameterless
        ''' constructor each one reports HasValue = False, and reading .Value on it throws
        ''' InvalidOperationException.
        ''' </summary>
        Private _ExceptionId        as System.Nullable(Of Int32)
        Private _ExceptionDate        as System.Nullable(Of DateTime)
        Private _TransactionNumber        as System.Nullable(Of Int32)
        ''' <summary>
        ''' Starts as Nothing rather than an empty string, so a caller that checks only for "" will
        ''' miss an unset value.
        ''' </summary>
        Private _ExceptionDetails        as String
        Private _CreatedBy        as System.Nullable(Of Int32)
        Private _CreatedOn        as System.Nullable(Of DateTime)
        Private _LastModifiedBy        as System.Nullable(Of Int32)
        Private _LastModifiedOn        as System.Nullable(Of DateTime)
        
		''' <summary>
		''' ExceptionId
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "ExceptionId", _
              ColumnOrdinal := 0, _
              AllowDbNull := false, _
              IsPrimaryKey := true, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := true, _
              IsAutoIncrement := true, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := true, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property ExceptionId() as System.Nullable(Of Int32)
            Get
                ' Returns Nothing until the constructor or setter supplies a key. The attribute
                ' above marks this column as primary key, identity, auto-increment and read-only.
                Return _ExceptionId
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                ' Accepts any value, including Nothing, zero, a negative number or a key already
                ' held by another object; the identity and read-only flags in the attribute are
                ' metadata and are not enforced here.
                _ExceptionId = Value
            End Set
        End Property

		''' <summary>
		''' ExceptionDate
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "datetime", _
              DbType := System.Data.DbType.DateTime, _
              DataTypeName := Nothing, _
              DataType := GetType(DateTime), _
              ColumnSize := 8, _
              ColumnName := "ExceptionDate", _
              ColumnOrdinal := 0, _
              AllowDbNull := false, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 23, _
              NumericScale := 3, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime) _
            )>  _
        Public Overridable Property ExceptionDate() as System.Nullable(Of DateTime)
            Get
                ' The attribute records this column as not accepting nulls, but the Nullable type
                ' still lets the property hold Nothing, and nothing in this class prevents that. A
                ' DateTime earlier than 1753, such as DateTime.MinValue, also lies outside the
                ' range of a SQL Server datetime column and is not checked here.
                Return _ExceptionDate
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Keeps the full tick precision of the DateTime it is given, whereas a SQL Server
                ' datetime column stores time only to about a three-hundredth of a second, so a
                ' value read back from such a column can differ in its fraction of a second.
                _ExceptionDate = Value
            End Set
        End Property

		''' <summary>
		''' TransactionNumber
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "TransactionNumber", _
              ColumnOrdinal := 0, _
              AllowDbNull := false, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property TransactionNumber() as System.Nullable(Of Int32)
            Get
                ' Like ExceptionDate, this column is recorded as not accepting nulls while the
                ' property can still hold Nothing. Any Int32 is accepted, including zero and
                ' negative numbers.
                Return _TransactionNumber
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _TransactionNumber = Value
            End Set
        End Property

		''' <summary>
		''' ExceptionDetails
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "varchar", _
              DbType := System.Data.DbType.String, _
              DataTypeName := Nothing, _
              DataType := GetType(String), _
              ColumnSize := 100, _
              ColumnName := "ExceptionDetails", _
              ColumnOrdinal := 0, _
              AllowDbNull := false, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 255, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlString) _
            )>  _
        Public Overridable Property ExceptionDetails() as String
            Get
                ' The attribute gives a column size of 100; the getter returns whatever was
                ' stored, which may be Nothing even though the attribute records the column as not
                ' accepting nulls.
                Return _ExceptionDetails
            End Get
            Set(ByVal Value As String)
                ' Does not trim or check length, so a 150-character string stays 150 characters in
                ' this object; the size of 100 in the attribute is only metadata here.
                _ExceptionDetails = Value
            End Set
        End Property

		''' <summary>
		''' CreatedBy
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "CreatedBy", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property CreatedBy() as System.Nullable(Of Int32)
            Get
                ' CreatedBy and the three audit properties after it are the only ones in this
                ' class whose attribute allows nulls, so Nothing here corresponds to an allowed
                ' database NULL.
                Return _CreatedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _CreatedBy = Value
            End Set
        End Property

		''' <summary>
		''' CreatedOn
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "datetime", _
              DbType := System.Data.DbType.DateTime, _
              DataTypeName := Nothing, _
              DataType := GetType(DateTime), _
              ColumnSize := 8, _
              ColumnName := "CreatedOn", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 23, _
              NumericScale := 3, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime) _
            )>  _
        Public Overridable Property CreatedOn() as System.Nullable(Of DateTime)
            Get
                ' Nothing in this class stamps the current time; CreatedOn holds only what the
                ' constructor or setter was given.
                Return _CreatedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property

		''' <summary>
		''' LastModifiedBy
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "int", _
              DbType := System.Data.DbType.Int32, _
              DataTypeName := Nothing, _
              DataType := GetType(Int32), _
              ColumnSize := 4, _
              ColumnName := "LastModifiedBy", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 10, _
              NumericScale := 255, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32) _
            )>  _
        Public Overridable Property LastModifiedBy() as System.Nullable(Of Int32)
            Get
                ' No code here ties LastModifiedBy to CreatedBy; either can be set independently
                ' or left empty.
                Return _LastModifiedBy
            End Get
            Set(ByVal Value As System.Nullable(Of Int32))
                _LastModifiedBy = Value
            End Set
        End Property

		''' <summary>
		''' LastModifiedOn
		''' </summary>
        <AdDbColumnInfoAttribute( _
              CoreDbType := "datetime", _
              DbType := System.Data.DbType.DateTime, _
              DataTypeName := Nothing, _
              DataType := GetType(DateTime), _
              ColumnSize := 8, _
              ColumnName := "LastModifiedOn", _
              ColumnOrdinal := 0, _
              AllowDbNull := true, _
              IsPrimaryKey := false, _
              IsKey := false, _
              IsUnique := false, _
              IsIdentity := false, _
              IsAutoIncrement := false, _
              IsForeignKey := false, _
              FkColumnName := Nothing, _
              FkTableName := Nothing, _
              ColumnDescription := "", _
              HasDefaultValue := false, _
              DefaultValue := Nothing, _
              IsReadOnly := false, _
              NumericPrecision := 23, _
              NumericScale := 3, _
              ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime) _
            )>  _
        Public Overridable Property LastModifiedOn() as System.Nullable(Of DateTime)
            Get
                ' LastModifiedOn is never compared with CreatedOn, so a last-modified time earlier
                ' than the creation time is accepted as is.
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As System.Nullable(Of DateTime))
                ' Overwrites the previous value unconditionally; because the property is
                ' Overridable, a subclass can intercept this assignment, but the base class adds
                ' no logic of its own.
                _LastModifiedOn = Value
            End Set
        End Property

    End Class

End Namespace
