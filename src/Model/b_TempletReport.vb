' Holds one templet report record as an in-memory object whose properties map to database columns
' through AdDbColumnInfo attributes. Each property only reads or writes its private backing field.
' The attribute metadata (column name, type, size, nullability, key and identity flags) is
' therefore the only link to storage, and code outside this class reads it. An instance can be
' built empty and filled property by property, or filled in one step by the parameterized
' constructor. No member validates, trims or converts a value, so the attributes' rules are left
' to whatever consumes them.
Namespace Model

	Public Class b_TempletReport

		''' <summary>
		''' Every field is a Nullable or a String, so any of them, the key included, can hold
		''' Nothing in memory whatever its column's AllowDbNull flag says.
		''' </summary>
		Private _TempletReportId As Nullable(Of Integer)
		Private _ReportName As String
		Private _CreatedBy As Nullable(Of Integer)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Integer)
		Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves every field at Nothing. ReportName is declared non-null in its attribute, so a
        ''' caller that needs a complete record must assign it.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument into its field in parameter order, with no checks. Passing Nothing
        ''' for reportname gives an object whose ReportName is Nothing even though that column is
        ''' declared AllowDbNull False.
        ''' </summary>
        Public Sub New(ByVal templetreportid As Nullable(Of Integer), _
                        ByVal reportname As String, _
                        ByVal createdby As Nullable(Of Integer), _
                        ByVal createdon As Nullable(Of DateTime), _
                        ByVal lastmodifiedby As Nullable(Of Integer), _
                        ByVal lastmodifiedon As Nullable(Of DateTime))

            _TempletReportId = templetreportid
            _ReportName = reportname
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The attribute marks this column as primary key, identity, auto-increment and read-only.
        ''' The property still has a public setter and a Nullable type, so these flags only describe
        ''' the column to attribute readers; this class does not enforce them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TempletReportId", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property TempletReportId() As Nullable(Of Integer)
			Get
				Return _TempletReportId
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_TempletReportId = value
			End Set
		End Property

        ''' <summary>
        ''' ColumnSize 50 with CoreDbType varchar records the column's length limit. The setter
        ''' stores a string of any length, so a 60-character name passes through here unchanged.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ReportName", ColumnOrdinal:=0, ColumnSize:=50, _
             IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
             DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
             IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
             NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property ReportName() As String
            Get
                Return _ReportName
            End Get
            Set(ByVal value As String)
                _ReportName = value
            End Set
        End Property


        ''' <summary>
        ''' The audit columns from here down all allow null, so a record with no creator or modifier
        ''' data still fits the declared schema.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_CreatedBy = value
			End Set
		End Property

		''' <summary>
		''' Precision 23 and scale 3 match the SQL Server datetime type named in CoreDbType;
		''' LastModifiedOn below carries the same metadata.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_CreatedOn = value
			End Set
		End Property

		''' <summary>
		''' As with CreatedBy, the setter stores whatever id it is given, and nothing in this class
		''' keeps it in step with LastModifiedOn.
		''' </summary>
		<AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set(ByVal value As Nullable(Of Integer))
				_LastModifiedBy = value
			End Set
		End Property

		<AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
			 IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
			 DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, _
			 IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, _
			 NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set(ByVal value As Nullable(Of DateTime))
				_LastModifiedOn = value
			End Set
		End Property

	End Class

End Namespace
