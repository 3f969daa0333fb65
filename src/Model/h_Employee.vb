' Holds one employee record in memory as plain data: each public property reads and writes its own
' private backing field, and the attribute on each property records the matching database column's
' name, type, size, nullability, key flags and, for references, the target table and column.
' Instances are filled either all at once through the positional constructor or field by field
' through the parameterless one. No property checks its value against the column metadata. Any
' length, range or null rule in the attributes is left to whatever code reads them or to the
' database.
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlTypes
Imports AdDataAccessComponent

Namespace Model
	Public Class h_Employee
	
#Region "Constructors"
		''' <summary>
		''' Leaves every field at Nothing, so value-typed properties have no value and string
		''' properties are Nothing rather than empty. Code that builds a record one property at a
		''' time, or fills it from a data row, starts here and must set any column marked
		''' AllowDbNull False before the row is written.
		''' </summary>
		Public Sub New()
		End Sub	

		''' <summary>
		''' Copies each argument into its backing field with no checks or conversions. Matching is
		''' purely by position, and many neighbouring parameters share a type, so swapped arguments
		''' compile silently. Examples are dob, doj and doc, the three consecutive Nullable(Of Date)
		''' values, or fname, mname and lname. Named arguments such as fname:="..." make a call
		''' site's intent explicit.
		''' </summary>
		Public Sub New(ByVal employeeid As System.Nullable(Of Integer), ByVal titleid As System.Nullable(Of Integer), ByVal fname As String, ByVal mname As String, ByVal lname As String, ByVal gender As System.Nullable(Of Integer), ByVal maritalstatus As System.Nullable(Of Integer), ByVal staffnumber As String, ByVal designationid As System.Nullable(Of Integer), ByVal stepid As System.Nullable(Of Integer), ByVal dob As System.Nullable(Of Date), ByVal doj As System.Nullable(Of Date), ByVal doc As System.Nullable(Of Date), ByVal bloodgroup As String, ByVal presentappointmentjoining As System.Nullable(Of Date), ByVal orgelementid As System.Nullable(Of Integer), ByVal orgelementdepartmentid As System.Nullable(Of Integer), ByVal addressid As System.Nullable(Of Integer), ByVal lgaid As System.Nullable(Of Integer), ByVal nationality As String, ByVal serstatid As System.Nullable(Of Integer), ByVal passportno As String, ByVal emailid As String, ByVal contactno As String, ByVal bankid As System.Nullable(Of Integer), ByVal noofchildren As System.Nullable(Of Integer), ByVal noofdependents As System.Nullable(Of Integer), ByVal accountno As String, ByVal disability As System.Nullable(Of Boolean), ByVal pinno As String, ByVal maidenname As String, ByVal pfa As String, ByVal pinaccountno As String, ByVal placeofbirth As String, ByVal typeofappointment As System.Nullable(Of Boolean), ByVal allowintraining As System.Nullable(Of Boolean), ByVal drivinglicenseno As String, ByVal nationalidentityno As String, ByVal disabilityremarks As String, ByVal retirementdate As System.Nullable(Of Date), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
			' The identity key is copied as given. For a record not yet saved, callers pass
			' Nothing, and the database supplies the value on insert.
			_EmployeeId = employeeid
			_TitleId = titleid
			_FName = fname
			_MName = mname
			_LName = lname
			_Gender = gender
			_MaritalStatus = maritalstatus
			_StaffNumber = staffnumber
			_DesignationId = designationid
			_StepId = stepid
			' Dob, Doj and Doc arrive in this fixed order. A caller that lists them differently
			' stores each date under the wrong column without any error.
			_Dob = dob
			_Doj = doj
			_Doc = doc
			_BloodGroup = bloodgroup
			_PresentAppointmentJoining = presentappointmentjoining
			_OrgElementId = orgelementid
			_OrgElementDepartmentId = orgelementdepartmentid
			_AddressId = addressid
			_LGAId = lgaid
			_Nationality = nationality
			_SerStatId = serstatid
			_PassportNo = passportno
			_EMailId = emailid
			_ContactNo = contactno
			_BankId = bankid
			_NoOfChildren = noofchildren
			_NoOfDependents = noofdependents
			_AccountNo = accountno
			_Disability = disability
			' Inside this constructor the parameter pinno hides the property pinno, because Visual
			' Basic names are case-insensitive and parameters take precedence. The right-hand side
			' is therefore the argument, and the underscore-prefixed field is the only way to
			' reach the member here.
			_pinno = pinno
			_MaidenName = maidenname
			' Same shadowing as with pinno: the right-hand pfa is the parameter, not the property.
			_pfa = pfa
			_PinAccountNo = pinaccountno
			_PlaceofBirth = placeofbirth
			_TypeOfAppointment = typeofappointment
			_AllowInTraining = allowintraining
			_DrivingLicenseNo = drivinglicenseno
			_NationalIdentityNo = nationalidentityno
			_DisabilityRemarks = disabilityremarks
			_RetirementDate = retirementdate
			' The four audit values are stored exactly as passed; nothing in this constructor
			' stamps the current user or time.
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifiedBy = lastmodifiedby
			_LastModifiedOn = lastmodifiedon
		End Sub

#End Region

#Region "Public Properties"

		''' <summary>
		''' The attribute marks this column as identity, auto-increment, primary key and read-only,
		''' so the database generates it. A new instance therefore holds Nothing until a generated
		''' value is assigned back. The property still has a public setter, and the class itself
		''' does not stop callers from writing to it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property EmployeeId As System.Nullable(Of Integer)
			Get
				Return _EmployeeId
			End Get
			Set
				' Nullable(Of Integer) is a value type, so the field receives its own copy and
				' later changes to the caller's variable do not affect it.
				_EmployeeId = value
			End Set
		End Property
		''' <summary>
		''' Backing field for the key. It stays Nothing (HasValue False) when the parameterless
		''' constructor is used.
		''' </summary>
		Private _EmployeeId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Foreign key into g_Title on its TitleId column, and the column disallows null. The
		''' property can still hold Nothing in memory, so a record needs a title id before it is
		''' written.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TitleId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TitleId", FkTableName:="g_Title", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property TitleId As System.Nullable(Of Integer)
			Get
				Return _TitleId
			End Get
			Set
				_TitleId = value
			End Set
		End Property
		Private _TitleId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Maps to a varchar(30) column that allows null. Neither the getter nor the setter
		''' enforces the 30-character limit. A 35-character value is kept whole in memory, and
		''' whether it is rejected or cut depends on the write path.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="FName", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property FName As String
			Get
				Return _FName
			End Get
			Set
				' Strings are immutable, so storing the caller's reference here cannot be changed
				' from outside afterwards.
				_FName = value
			End Set
		End Property
		Private _FName As String
		
		''' <summary>
		''' Same shape as FName: nullable varchar(30) with no length check here. Nothing and an
		''' empty string are distinct values in memory.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="MName", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property MName As String
			Get
				Return _MName
			End Get
			Set
				_MName = value
			End Set
		End Property
		Private _MName As String
		
		''' <summary>
		''' Nullable varchar(30), handled like FName and MName. The class does not require any of
		''' the three name parts to be present.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="LName", ColumnOrdinal:=0, ColumnSize:=30, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property LName As String
			Get
				Return _LName
			End Get
			Set
				_LName = value
			End Set
		End Property
		Private _LName As String
		
		''' <summary>
		''' Stored as a non-null int column with no foreign key in the attribute. The property
		''' accepts any Integer, including 0 or negative values, and does not restrict it to a set
		''' of codes.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="Gender", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property Gender As System.Nullable(Of Integer)
			Get
				Return _Gender
			End Get
			Set
				_Gender = value
			End Set
		End Property
		Private _Gender As System.Nullable(Of Integer)
		
		''' <summary>
		''' Like Gender, a non-null int with no foreign key recorded. The class applies no range or
		''' code check, so any Integer passes through unchanged.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="MaritalStatus", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property MaritalStatus As System.Nullable(Of Integer)
			Get
				Return _MaritalStatus
			End Get
			Set
				_MaritalStatus = value
			End Set
		End Property
		Private _MaritalStatus As System.Nullable(Of Integer)
		
		''' <summary>
		''' Maps to a fixed-length char(10) column that disallows null. The database pads shorter
		''' values with trailing spaces, so "A12" stored there can come back as "A12" plus seven
		''' spaces. Comparisons against values read back may need trimming.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="StaffNumber", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
		Public Overridable Property StaffNumber As String
			Get
				Return _StaffNumber
			End Get
			Set
				_StaffNumber = value
			End Set
		End Property
		Private _StaffNumber As String
		
		''' <summary>
		''' Non-null foreign key into g_Designation, referencing that table's DesignationId column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DesignationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="DesignationId", FkTableName:="g_Designation", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property DesignationId As System.Nullable(Of Integer)
			Get
				Return _DesignationId
			End Get
			Set
				_DesignationId = value
			End Set
		End Property
		Private _DesignationId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Non-null int column. Unlike the neighbouring id properties, its attribute records no
		''' foreign key, so no referenced table is described for it.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="StepId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property StepId As System.Nullable(Of Integer)
			Get
				Return _StepId
			End Get
			Set
				_StepId = value
			End Set
		End Property
		Private _StepId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Non-null datetime column. SqlDateTime covers a narrower range than .NET Date, so a value
		''' such as Date.MinValue fits this property but cannot be stored. Precision 23 and scale 3
		''' describe datetime's millisecond-level text form, and the database rounds fractions to
		''' its own tick size.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="Dob", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property Dob As System.Nullable(Of Date)
			Get
				Return _Dob
			End Get
			Set
				_Dob = value
			End Set
		End Property
		Private _Dob As System.Nullable(Of Date)
		
		''' <summary>
		''' Same datetime rules as Dob: the column is non-null, but the property starts as Nothing
		''' until set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="Doj", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property Doj As System.Nullable(Of Date)
			Get
				Return _Doj
			End Get
			Set
				_Doj = value
			End Set
		End Property
		Private _Doj As System.Nullable(Of Date)
		
		''' <summary>
		''' Third non-null datetime column, with the same range and rounding behaviour as Dob and
		''' Doj.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="Doc", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property Doc As System.Nullable(Of Date)
			Get
				Return _Doc
			End Get
			Set
				_Doc = value
			End Set
		End Property
		Private _Doc As System.Nullable(Of Date)
		
		''' <summary>
		''' Nullable char(10). As with StaffNumber, values read back from the database can carry
		''' trailing spaces up to ten characters.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BloodGroup", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char")> _
		Public Overridable Property BloodGroup As String
			Get
				Return _BloodGroup
			End Get
			Set
				_BloodGroup = value
			End Set
		End Property
		Private _BloodGroup As String
		
		''' <summary>
		''' Nullable datetime, so Nothing here maps to a database null rather than a default date.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="PresentAppointmentJoining", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property PresentAppointmentJoining As System.Nullable(Of Date)
			Get
				Return _PresentAppointmentJoining
			End Get
			Set
				_PresentAppointmentJoining = value
			End Set
		End Property
		Private _PresentAppointmentJoining As System.Nullable(Of Date)
		
		''' <summary>
		''' Nullable foreign key into g_OrgElement. Nothing means the row references no element at
		''' all.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementId", FkTableName:="g_OrgElement", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property OrgElementId As System.Nullable(Of Integer)
			Get
				Return _OrgElementId
			End Get
			Set
				_OrgElementId = value
			End Set
		End Property
		Private _OrgElementId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Nullable foreign key into g_OrgElementDepartment. The class does not check that this
		''' value belongs to the element in OrgElementId; any such consistency rule lies outside
		''' this type.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="OrgElementDepartmentId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="OrgElementDepartmentId", FkTableName:="g_OrgElementDepartment", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property OrgElementDepartmentId As System.Nullable(Of Integer)
			Get
				Return _OrgElementDepartmentId
			End Get
			Set
				_OrgElementDepartmentId = value
			End Set
		End Property
		Private _OrgElementDepartmentId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Nullable foreign key whose target table is g_hoAddress, on its AddressId column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AddressId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AddressId", FkTableName:="g_hoAddress", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property AddressId As System.Nullable(Of Integer)
			Get
				Return _AddressId
			End Get
			Set
				_AddressId = value
			End Set
		End Property
		Private _AddressId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Nullable foreign key into g_LGA, on that table's LGAId column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LGAId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LGAId", FkTableName:="g_LGA", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LGAId As System.Nullable(Of Integer)
			Get
				Return _LGAId
			End Get
			Set
				_LGAId = value
			End Set
		End Property
		Private _LGAId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Free-text varchar(20) rather than a foreign key, so any string up to the column size is
		''' accepted, with no lookup against a list.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Nationality", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property Nationality As String
			Get
				Return _Nationality
			End Get
			Set
				_Nationality = value
			End Set
		End Property
		Private _Nationality As String
		
		''' <summary>
		''' The referenced column name differs from this column's own name. This column is
		''' SerStatId, but the attribute points at g_ServiceStatus.ServiceStatusId. Any join built
		''' from this metadata must use FkColumnName, not ColumnName. The column disallows null.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="SerStatId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ServiceStatusId", FkTableName:="g_ServiceStatus", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property SerStatId As System.Nullable(Of Integer)
			Get
				Return _SerStatId
			End Get
			Set
				_SerStatId = value
			End Set
		End Property
		Private _SerStatId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Nullable varchar(10). A value longer than ten characters is held in memory unchanged but
		''' does not fit the column.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PassportNo", ColumnOrdinal:=0, ColumnSize:=10, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property PassportNo As String
			Get
				Return _PassportNo
			End Get
			Set
				_PassportNo = value
			End Set
		End Property
		Private _PassportNo As String
		
		''' <summary>
		''' Nullable varchar(50). No format check is applied, so any string is accepted, including
		''' one that is not an e-mail address.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="EMailId", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property EMailId As String
			Get
				Return _EMailId
			End Get
			Set
				_EMailId = value
			End Set
		End Property
		Private _EMailId As String
		
		''' <summary>
		''' Kept as a string rather than a number, so leading zeros and symbols such as "+" or
		''' spaces survive. varchar(50), nullable.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="ContactNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property ContactNo As String
			Get
				Return _ContactNo
			End Get
			Set
				_ContactNo = value
			End Set
		End Property
		Private _ContactNo As String
		
		''' <summary>
		''' Nullable foreign key into g_Bank. The class does not require it to be set together with
		''' AccountNo.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BankId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BankId", FkTableName:="g_Bank", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property BankId As System.Nullable(Of Integer)
			Get
				Return _BankId
			End Get
			Set
				_BankId = value
			End Set
		End Property
		Private _BankId As System.Nullable(Of Integer)
		
		''' <summary>
		''' Nullable int with no lower bound here; a negative count such as -1 is stored as given.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NoOfChildren", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property NoOfChildren As System.Nullable(Of Integer)
			Get
				Return _NoOfChildren
			End Get
			Set
				_NoOfChildren = value
			End Set
		End Property
		Private _NoOfChildren As System.Nullable(Of Integer)
		
		''' <summary>
		''' Independent of NoOfChildren. The class does not require this count to be at least the
		''' child count, so 3 children with 1 dependent is accepted.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="NoOfDependents", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property NoOfDependents As System.Nullable(Of Integer)
			Get
				Return _NoOfDependents
			End Get
			Set
				_NoOfDependents = value
			End Set
		End Property
		Private _NoOfDependents As System.Nullable(Of Integer)
		
		''' <summary>
		''' Nullable varchar(50), held as text so leading zeros in an account number are preserved.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="AccountNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property AccountNo As String
			Get
				Return _AccountNo
			End Get
			Set
				_AccountNo = value
			End Set
		End Property
		Private _AccountNo As String
		
		''' <summary>
		''' Maps to a nullable bit column, so the property has three states: True, False and Nothing
		''' (unknown). Code reading it should use HasValue or GetValueOrDefault rather than .Value,
		''' which throws when no value is present.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="Disability", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property Disability As System.Nullable(Of Boolean)
			Get
				Return _Disability
			End Get
			Set
				_Disability = value
			End Set
		End Property
		Private _Disability As System.Nullable(Of Boolean)
		
		''' <summary>
		''' Nullable varchar(50). The property name matches its column exactly, in lower case.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="pinno", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property pinno As String
			Get
				Return _pinno
			End Get
			Set
				_pinno = value
			End Set
		End Property
		Private _pinno As String
		
		''' <summary>
		''' Nullable varchar(100), wider than the 30-character name columns above.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="MaidenName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property MaidenName As String
			Get
				Return _MaidenName
			End Get
			Set
				_MaidenName = value
			End Set
		End Property
		Private _MaidenName As String
		
		''' <summary>
		''' Nullable varchar(50) text column, with no foreign key recorded.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="pfa", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property pfa As String
			Get
				Return _pfa
			End Get
			Set
				_pfa = value
			End Set
		End Property
		Private _pfa As String
		
		''' <summary>
		''' Nullable varchar(50). The class does not tie it to pinno or pfa.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PinAccountNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property PinAccountNo As String
			Get
				Return _PinAccountNo
			End Get
			Set
				_PinAccountNo = value
			End Set
		End Property
		Private _PinAccountNo As String
		
		''' <summary>
		''' Nullable varchar(100). The lower-case "of" in the name must match ColumnName exactly
		''' wherever names are compared case-sensitively.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="PlaceofBirth", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property PlaceofBirth As String
			Get
				Return _PlaceofBirth
			End Get
			Set
				_PlaceofBirth = value
			End Set
		End Property
		Private _PlaceofBirth As String
		
		''' <summary>
		''' The column is a nullable bit whose attribute records a default. The default lives only
		''' in the metadata: a new instance from the parameterless constructor still holds Nothing
		''' here, not the recorded default.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="TypeOfAppointment", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property TypeOfAppointment As System.Nullable(Of Boolean)
			Get
				Return _TypeOfAppointment
			End Get
			Set
				_TypeOfAppointment = value
			End Set
		End Property
		Private _TypeOfAppointment As System.Nullable(Of Boolean)
		
		''' <summary>
		''' The only property whose attribute carries a ColumnDescription. The column disallows null
		''' and has a recorded default. As with TypeOfAppointment, that default is not applied by
		''' this class, so the property stays Nothing until set.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="Whether employee is allow to attend training sessions.", ColumnName:="AllowInTraining", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=1, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
		Public Overridable Property AllowInTraining As System.Nullable(Of Boolean)
			Get
				Return _AllowInTraining
			End Get
			Set
				_AllowInTraining = value
			End Set
		End Property
		Private _AllowInTraining As System.Nullable(Of Boolean)
		
		''' <summary>
		''' Nullable varchar(50) with no format or uniqueness rule; IsUnique is False in the
		''' attribute.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="DrivingLicenseNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property DrivingLicenseNo As String
			Get
				Return _DrivingLicenseNo
			End Get
			Set
				_DrivingLicenseNo = value
			End Set
		End Property
		Private _DrivingLicenseNo As String
		
		''' <summary>
		''' Nullable varchar(50). The attribute marks it non-unique, so two records may hold the
		''' same value as far as this metadata shows.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="NationalIdentityNo", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property NationalIdentityNo As String
			Get
				Return _NationalIdentityNo
			End Get
			Set
				_NationalIdentityNo = value
			End Set
		End Property
		Private _NationalIdentityNo As String
		
		''' <summary>
		''' Nullable varchar(100). The class does not require remarks when Disability is True, nor
		''' clear them when it is False.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="DisabilityRemarks", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
		Public Overridable Property DisabilityRemarks As String
			Get
				Return _DisabilityRemarks
			End Get
			Set
				_DisabilityRemarks = value
			End Set
		End Property
		Private _DisabilityRemarks As String
		
		''' <summary>
		''' Nullable datetime, stored as given. The class does not derive it from Dob or Doj.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="RetirementDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property RetirementDate As System.Nullable(Of Date)
			Get
				Return _RetirementDate
			End Get
			Set
				_RetirementDate = value
			End Set
		End Property
		Private _RetirementDate As System.Nullable(Of Date)
		
		''' <summary>
		''' Nullable int with no foreign key recorded, so the attribute names no table for the
		''' creating user.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property CreatedBy As System.Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set
				_CreatedBy = value
			End Set
		End Property
		Private _CreatedBy As System.Nullable(Of Integer)
		
		''' <summary>
		''' Nullable datetime whose attribute records a default. The property itself is not set
		''' automatically: it keeps whatever the constructor or a caller assigns.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn As System.Nullable(Of Date)
			Get
				Return _CreatedOn
			End Get
			Set
				_CreatedOn = value
			End Set
		End Property
		Private _CreatedOn As System.Nullable(Of Date)
		
		''' <summary>
		''' Nullable int, like CreatedBy, with no foreign key recorded.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
		Public Overridable Property LastModifiedBy As System.Nullable(Of Integer)
			Get
				Return _LastModifiedBy
			End Get
			Set
				_LastModifiedBy = value
			End Set
		End Property
		Private _LastModifiedBy As System.Nullable(Of Integer)
		
		''' <summary>
		''' Nullable datetime. Nothing in this class updates it when other properties change, so any
		''' caller that modifies a record sets it explicitly.
		''' </summary>
		<AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn As System.Nullable(Of Date)
			Get
				Return _LastModifiedOn
			End Get
			Set
				_LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' Last backing field. Like every value-typed field here, it stays Nothing until the full
		''' constructor or the setter assigns it.
		''' </summary>
		Private _LastModifiedOn As System.Nullable(Of Date)
#End Region

	End Class
End Namespace
