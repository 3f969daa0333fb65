' Holds one transfer-history record as a plain data object: thirteen private nullable fields, each
' exposed through an Overridable property whose getter and setter pass the value straight through.
' Each property carries an AdDbColumnInfoAttribute giving its column's name, database type, size,
' nullability, key role and foreign-key target, so the column metadata sits beside the value it
' describes. An instance is filled either by the parameterless constructor followed by setters, or
' all at once by the full constructor. No member validates, converts or orders anything, so any
' order of calls works.
Imports Pelravia.Dal

Namespace Model

    ''' <summary>
    ''' Overridable on every property lets a subclass intercept reads and writes of any column
    ''' without changing this class.
    ''' </summary>
    Public Class h_TransferHistory
	 	#Region " Class Member Declarations "
		''' <summary>
		''' Every field is Nullable(Of T), including those whose attribute says AllowDbNull:=False,
		''' so an instance can hold Nothing where the column metadata forbids it.
		''' </summary>
		Private _TransferHistoryId As Nullable(Of Int32)
		Private _EmployeeId As Nullable(Of Int32)
		Private _TransferDate As Nullable(Of DateTime)
		Private _OrgElementId As Nullable(Of Int32)
		''' <summary>
		''' The department field is paired with OrgElementId, and the same pairing holds for the New
		''' fields below; only the department columns are marked AllowDbNull:=True.
		''' </summary>
		Private _OrgElementDepartmentId As Nullable(Of Int32)
		''' <summary>
		''' The New fields point at the same tables and columns as their non-New counterparts, so
		''' one record carries two org elements and two departments of the same kind.
		''' </summary>
		Private _OrgElementIdNew As Nullable(Of Int32)
		Private _OrgElementDepartmentIdNew As Nullable(Of Int32)
		Private _DesignationId As Nullable(Of Int32)
		Private _StepId As Nullable(Of Int32)
		Private _CreatedBy As Nullable(Of Int32)
		Private _CreatedOn As Nullable(Of DateTime)
		Private _LastModifiedBy As Nullable(Of Int32)
		Private _LastModifiedOn As Nullable(Of DateTime)
		#End Region 

		#Region "Constructors"
		''' <summary>
		''' Leaves all thirteen fields at Nothing, so HasValue is False on each until a setter or
		''' the other constructor assigns it.
		''' </summary>
		Public Sub New()
		End Sub 

        ''' <summary>
        ''' Parameters follow field order, and most share the type Nullable(Of Int32), so a call
        ''' with, for example, orgelementid and orgelementidnew swapped still compiles and silently
        ''' stores the two values in each other's fields.
        ''' </summary>
        Public Sub New(ByVal transferhistoryid As Nullable(Of Int32), ByVal employeeid As Nullable(Of Int32), ByVal transferdate As Nullable(Of DateTime), ByVal orgelementid As Nullable(Of Int32), ByVal orgelementdepartmentid As Nullable(Of Int32), ByVal orgelementidnew As Nullable(Of Int32), ByVal orgelementdepartmentidnew As Nullable(Of Int32), ByVal designationid As Nullable(Of Int32), ByVal stepid As Nullable(Of Int32), ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            ' Assigns the backing fields directly, so an override of a property setter in a
            ' subclass is not run during construction.
            With Me
				._TransferHistoryId = transferhistoryid
				._EmployeeId = employeeid
				._TransferDate = transferdate
				._OrgElementId = orgelementid
				._OrgElementDepartmentId = orgelementdepartmentid
				._OrgElementIdNew = orgelementidnew
				._OrgElementDepartmentIdNew = orgelementdepartmentidnew
				._DesignationId = designationid
				._StepId = stepid
				._CreatedBy = createdby
				._CreatedOn = createdon
				._LastModifiedBy = lastmodifiedby
				._LastModifiedOn = lastmodifiedon
			End With
		End Sub 

		#End Region  

	
		#Region "Public Properties"
        ''' <summary>
        ''' The attribute marks this column as primary key, identity, auto-increment and
        ''' IsReadOnly:=True, but the setter below still accepts any value; the read-only flag lives
        ''' only in this metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="TransferHistoryId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property TransferHistoryId() As Nullable(Of Int32)
			Get
				Return _TransferHistoryId
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 ' No check is made here, so assigning a value, or Nothing, to an identity key is
				 ' allowed by this class.
				 _TransferHistoryId = value
			End Set
		End Property

        ''' <summary>
        ''' Marked as a foreign key to EmployeeId in h_Employee with AllowDbNull:=False, yet the
        ''' property type still admits Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee" _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property EmployeeId() As Nullable(Of Int32)
			Get
				Return _EmployeeId
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _EmployeeId = value
			End Set
		End Property

        ''' <summary>
        ''' The metadata gives datetime with size 8 and precision 23, scale 3, matching SqlDateTime
        ''' as the provider type; the stored DateTime is not rounded or range-checked here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="TransferDate", ColumnOrdinal:=0, ColumnSize:=8 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing _
            , NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property TransferDate() As Nullable(Of DateTime)
			Get
				Return _TransferDate
			End Get
			Set (ByVal value As Nullable(Of DateTime))
				 _TransferDate = value
			End Set
		End Property

        ''' <summary>
        ''' The org element before the transfer, marked as a foreign key to OrgElementId in
        ''' g_OrgElement and not nullable in the metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement" _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementId() As Nullable(Of Int32)
			Get
				Return _OrgElementId
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _OrgElementId = value
			End Set
		End Property

        ''' <summary>
        ''' Unlike OrgElementId, this department column has AllowDbNull:=True, so Nothing here
        ''' matches the metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementDepartmentId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementDepartmentId", FkTableName:="g_OrgElementDepartment" _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementDepartmentId() As Nullable(Of Int32)
			Get
				Return _OrgElementDepartmentId
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _OrgElementDepartmentId = value
			End Set
		End Property

        ''' <summary>
        ''' FkColumnName is OrgElementId, not OrgElementIdNew: the attribute names the referenced
        ''' column in g_OrgElement, while ColumnName gives this row's own column.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementIdNew", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement" _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementIdNew() As Nullable(Of Int32)
			Get
				Return _OrgElementIdNew
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _OrgElementIdNew = value
			End Set
		End Property

        ''' <summary>
        ''' Refers to OrgElementDepartmentId in g_OrgElementDepartment, the same target as the
        ''' non-New department column, and is likewise nullable in the metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementDepartmentIdNew", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementDepartmentId", FkTableName:="g_OrgElementDepartment" _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property OrgElementDepartmentIdNew() As Nullable(Of Int32)
			Get
				Return _OrgElementDepartmentIdNew
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _OrgElementDepartmentIdNew = value
			End Set
		End Property

        ''' <summary>
        ''' Marked as a foreign key to DesignationId in g_Designation and not nullable; the record
        ''' holds a single designation, not a before and after pair.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="DesignationId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DesignationId", FkTableName:="g_Designation" _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property DesignationId() As Nullable(Of Int32)
			Get
				Return _DesignationId
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _DesignationId = value
			End Set
		End Property

        ''' <summary>
        ''' Marked as a foreign key to StepId in g_Step and not nullable; like DesignationId it has
        ''' no New counterpart.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="StepId", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="StepId", FkTableName:="g_Step" _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property StepId() As Nullable(Of Int32)
			Get
				Return _StepId
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _StepId = value
			End Set
		End Property

        ''' <summary>
        ''' The four audit columns from here on are the only non-key columns with AllowDbNull:=True
        ''' besides the two department columns, and none of them is a foreign key.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy() As Nullable(Of Int32)
			Get
				Return _CreatedBy
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _CreatedBy = value
			End Set
		End Property

        ''' <summary>
        ''' The only column whose metadata sets HasDefaultValue:=True; the property itself supplies
        ''' no default, so a new instance still reads Nothing here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime) _
            , IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing _
            , NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set (ByVal value As Nullable(Of DateTime))
				 _CreatedOn = value
			End Set
		End Property

        ''' <summary>
        ''' Pairs with LastModifiedOn; nothing in this class sets either of them when another
        ''' property changes.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Int32) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing _
            , NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
			Get
				Return _LastModifiedBy
			End Get
			Set (ByVal value As Nullable(Of Int32))
				 _LastModifiedBy = value
			End Set
		End Property

        ''' <summary>
        ''' Shares the datetime metadata of TransferDate and CreatedOn but is nullable and has no
        ''' default in its attribute.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8 _
            , IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime) _
            , IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing _
            , NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set (ByVal value As Nullable(Of DateTime))
				 ' Like every setter in this class it stores the value as given, so keeping the
				 ' audit fields current depends entirely on the caller.
				 _LastModifiedOn = value
			End Set
		End Property
		
		#End Region

	End Class 

End Namespace
