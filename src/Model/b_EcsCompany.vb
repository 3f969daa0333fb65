' Holds one row of the [dbo].[b_EcsCompany] table as eight nullable values and exposes each
' through a property tagged with AdDbColumnInfoAttribute metadata recording the column's name, SQL
' type, size, nullability and key flags. Values enter through the eight-argument constructor, or
' through the parameterless constructor followed by property setters. They sit in the private
' fields and come back out of the getters unchanged. No member validates, converts or derives
' anything, so the column rules written in the attributes are not enforced by this class.
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Data.SqlTypes
Imports Pelravia.DataAccess


	Namespace Model
	''' <summary>
	''' This class is mapped to the table [dbo].[b_EcsCompany] table.
	''' </summary>
	Public Class b_EcsCompany 
        Inherits AdEntity
	
	#Region " Private member variables."
		''' <summary>
		''' Key of the row; Nothing after the parameterless constructor, so a new instance has no
		''' key until one is assigned, even though the attribute marks the column as an identity
		''' that does not allow nulls.
		''' </summary>
		Private _EcsCompanyId As Global.System.Nullable(Of Int32)
		''' <summary>
		''' The attribute gives a ColumnSize of 50, but nothing here trims or checks length, so a
		''' longer string is kept exactly as given.
		''' </summary>
		Private _Description As Global.System.String
		''' <summary>
		''' Like the other audit fields below, this starts as Nothing and is never filled in
		''' automatically; whoever builds or saves the entity must set it.
		''' </summary>
		Private _CreatedBy As Global.System.Nullable(Of Int32)
		''' <summary>
		''' Stored as supplied, with whatever DateTimeKind the caller's value carries; no conversion
		''' to local or UTC time happens here.
		''' </summary>
		Private _CreatedOn As Global.System.Nullable(Of DateTime)
		''' <summary>
		''' Not tied to CreatedBy in any way; the two can hold different users or be empty
		''' independently.
		''' </summary>
		Private _LastModifiedBy As Global.System.Nullable(Of Int32)
		''' <summary>
		''' Nothing in this class stamps this when other fields change.
		''' </summary>
		Private _LastModifiedOn As Global.System.Nullable(Of DateTime)
		''' <summary>
		''' The column allows nulls and its attribute is not flagged as a foreign key, so no
		''' relationship is recorded at this level.
		''' </summary>
		Private _AccountHeadId As Global.System.Nullable(Of Int32)
		''' <summary>
		''' Same shape as AccountHeadId: nullable, with no foreign key recorded in its attribute.
		''' </summary>
		Private _AccountId As Global.System.Nullable(Of Int32)
	#End Region


	#Region " Constructor(s)."
		''' <summary>
		''' Initializes a new instance of the <see cref="b_EcsCompany" /> class.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Initializes a new instance of the <see cref="b_EcsCompany" /> class.
		''' </summary>
		Public Sub New(ByVal ecscompanyid As Global.System.Nullable(Of Int32),ByVal description As Global.System.String,ByVal createdby As Global.System.Nullable(Of Int32),ByVal createdon As Global.System.Nullable(Of DateTime),ByVal lastmodifiedby As Global.System.Nullable(Of Int32),ByVal lastmodifiedon As Global.System.Nullable(Of DateTime),ByVal accountheadid As Global.System.Nullable(Of Int32),ByVal accountid As Global.System.Nullable(Of Int32))
			' Arguments are copied positionally into the fields in declaration order; because five
			' parameters share the type Nullable(Of Int32), swapping two of them, for example
			' passing 7 and 3 for createdby and lastmodifiedby the wrong way round, still compiles
			' and silently stores the wrong values.
			Me._EcsCompanyId = ecscompanyid
			' Passing Nothing leaves Description as Nothing, which the attribute's
			' AllowDbNull:=True permits.
			Me._Description = description
			Me._CreatedBy = createdby
			Me._CreatedOn = createdon
			Me._LastModifiedBy = lastmodifiedby
			Me._LastModifiedOn = lastmodifiedon
			Me._AccountHeadId = accountheadid
			' No constructor path computes anything, so New(Nothing, "X", 1, Nothing, Nothing,
			' Nothing, Nothing, Nothing) yields an object whose EcsCompanyId.HasValue is False.
			Me._AccountId = accountid
		End Sub

	#End Region

	#Region " Public Properties. "
		''' <summary>
		''' Represents Primary key column (EcsCompanyId) for the Entity.
		''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int",DbType:=Global.System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="EcsCompanyId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Global.System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32))>  _
		Public Overridable Property EcsCompanyId() As Global.System.Nullable(Of Int32)
			Get
				' Returns the field as is; callers must check HasValue before reading .Value,
				' which throws InvalidOperationException when the field is empty.
				Return Me._EcsCompanyId 
			End Get
			
			Set(ByVal Value As Global.System.Nullable(Of Int32))
								' Stores any value, Nothing included; the IsReadOnly and
								' IsIdentity flags on the attribute are not checked by this
								' setter.
								Me._EcsCompanyId = Value 
			End Set
		End Property
		
		''' <summary>
		''' Represents (Description) column for the Entity.
		''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="varchar",DbType:=Global.System.Data.DbType.String, ColumnDescription:=Nothing, ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Global.System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString))>  _
		Public Overridable Property Description() As Global.System.String
			Get
				' May return Nothing, which is distinct from an empty string; callers comparing or
				' concatenating should allow for both.
				Return Me._Description 
			End Get
			
			Set(ByVal Value As Global.System.String)
								Me._Description = Value 
			End Set
		End Property
		
		''' <summary>
		''' Represents (CreatedBy) column for the Entity.
		''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int",DbType:=Global.System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Global.System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32))>  _
		Public Overridable Property CreatedBy() As Global.System.Nullable(Of Int32)
			Get
				' Overridable like every property here, so a derived class can change what reading
				' or writing this column does.
				Return Me._CreatedBy 
			End Get
			
			Set(ByVal Value As Global.System.Nullable(Of Int32))
								Me._CreatedBy = Value 
			End Set
		End Property
		
		''' <summary>
		''' Represents (CreatedOn) column for the Entity.
		''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="datetime",DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Global.System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime))>  _
		Public Overridable Property CreatedOn() As Global.System.Nullable(Of DateTime)
			Get
				Return Me._CreatedOn 
			End Get
			
			Set(ByVal Value As Global.System.Nullable(Of DateTime))
								' Accepts DateTime.MinValue and other dates earlier than SQL
								' datetime can hold, since the class makes no range check.
								Me._CreatedOn = Value 
			End Set
		End Property
		
		''' <summary>
		''' Represents (LastModifiedBy) column for the Entity.
		''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int",DbType:=Global.System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Global.System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32))>  _
		Public Overridable Property LastModifiedBy() As Global.System.Nullable(Of Int32)
			Get
				Return Me._LastModifiedBy 
			End Get
			
			Set(ByVal Value As Global.System.Nullable(Of Int32))
								' Independent of CreatedBy; nothing keeps the two in step.
								Me._LastModifiedBy = Value 
			End Set
		End Property
		
		''' <summary>
		''' Represents (LastModifiedOn) column for the Entity.
		''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="datetime",DbType:=Global.System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Global.System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime))>  _
		Public Overridable Property LastModifiedOn() As Global.System.Nullable(Of DateTime)
			Get
				Return Me._LastModifiedOn 
			End Get
			
			Set(ByVal Value As Global.System.Nullable(Of DateTime))
								' Reflects only what was last assigned, not when the object was
								' actually changed.
								Me._LastModifiedOn = Value 
			End Set
		End Property
		
		''' <summary>
		''' Represents (AccountHeadId) column for the Entity.
		''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int",DbType:=Global.System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Global.System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32))>  _
		Public Overridable Property AccountHeadId() As Global.System.Nullable(Of Int32)
			Get
				Return Me._AccountHeadId 
			End Get
			
			Set(ByVal Value As Global.System.Nullable(Of Int32))
								' Any integer, including zero or a negative number, is stored;
								' only Nothing stands for a missing value.
								Me._AccountHeadId = Value 
			End Set
		End Property
		
		''' <summary>
		''' Represents (AccountId) column for the Entity.
		''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int",DbType:=Global.System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Global.System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32))>  _
		Public Overridable Property AccountId() As Global.System.Nullable(Of Int32)
			Get
				' Returns Nothing when no account is set; GetValueOrDefault() would turn that into
				' 0, which a caller could mistake for a real id.
				Return Me._AccountId 
			End Get
			
			Set(ByVal Value As Global.System.Nullable(Of Int32))
								' Together with the other setters, this makes the object a plain
								' mutable holder, so two references to one instance see each
								' other's changes.
								Me._AccountId = Value 
			End Set
		End Property
		
	#End Region


	End Class	' End Of Class
	End Namespace
