' Maps one database row to an object with seven nullable fields, one per column, each exposed
' through a property. The attribute on each property records column metadata: name, database type,
' size, nullability, identity, key and foreign-key role. Either constructor fills the private
' backing fields directly, and the properties read and write those same fields with no checks.
' Values move in through the full constructor or the setters and out through the getters.
Imports System
Imports System.Data.SqlTypes

Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model
	''' <summary>
	''' Every property is Overridable, so a type derived from this one can replace any getter or
	''' setter. Base behaviour comes from AdEntity.
	''' </summary>
	Public Class hd_lc_AccountInfo
		Inherits AdEntity


#Region "Constructors"

		''' <summary>
		''' Leaves all seven fields as Nothing (HasValue False). A caller must set the columns
		''' declared AllowDbNull False before relying on them having values.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Arguments are positional and six of the seven are Integer?. Swapping two of them, for
		''' example accountid and createdby, still compiles and silently stores each value in the
		''' other field.
		''' </summary>
		Public Sub New (ByVal lcaccountinfoid As System.Nullable(Of Integer), ByVal lcapplicationid As System.Nullable(Of Integer), ByVal accountid As System.Nullable(Of Integer), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
			' The constructor stores whatever identity value it is given, including Nothing, even
			' though the column metadata below marks this column as identity and read-only.
			_LCAccountInfoId = lcaccountinfoid
			_LCApplicationId = lcapplicationid
			_AccountId = accountid
			_CreatedBy = createdby
			_CreatedOn = createdon
			_LastModifyBy = lastmodifyby
			_LastModifiedOn = lastmodifiedon
		End Sub

#End Region


		#Region "Overriden Properties and Methods" 

		#End Region

		#Region "Public Properties"

		''' <summary>
		''' Declares the key column as identity, auto-increment, primary key and read-only, with
		''' AllowDbNull False.
		''' </summary>
		<AdDbColumnInfoAttribute( _
	        DbType:=DbType.Int32, _
	        ColumnDescription:=Nothing, _
	        ColumnName:="LCAccountInfoId", _
	        ColumnOrdinal:=0, _
	        ColumnSize:=4, _
	        IsUnique:=false, _
	        IsKey:=false, _
	        AllowDbNull:=false, _
	        IsIdentity:=true, _
	        IsAutoIncrement:=true, _
	        DataTypeName:=Nothing, _
	        DataType:=GetType(Integer), _
            IsPrimaryKey:=True, _
	        HasDefaultValue:=False, _
	        DefaultValue:=Nothing, _
	        IsReadOnly:=True, _
            IsForeignKey:=False, _
            FkColumnName:=Nothing, _
	        FkTableName:=Nothing, _
	        NumericPrecision:=10, _
	        NumericScale:=255, _
	        ProviderSpecificDataType:=GetType(SqlInt32), _
            CoreDbType:="int")> _
		Public Overridable Property LCAccountInfoId() As System.Nullable(Of Integer)
			Get
				' Returns the stored value unchanged, so Nothing comes back for an object built
				' with the parameterless constructor.
				Return _LCAccountInfoId
			End Get
			Set
				' No validation or change tracking here. Any Integer? value, including Nothing or
				' a negative number, is stored as given.
				_LCAccountInfoId = value
			End Set
		End Property
		''' <summary>
		''' Backing field shared by the property above and the full constructor.
		''' </summary>
		Private _LCAccountInfoId As System.Nullable(Of Integer)

		''' <summary>
		''' The only column whose metadata marks it as a foreign key, pointing at LCApplicationId in
		''' table LCApplication.
		''' </summary>
		<AdDbColumnInfoAttribute( _
	        DbType:=DbType.Int32, _
	        ColumnDescription:=Nothing, _
	        ColumnName:="LCApplicationId", _
	        ColumnOrdinal:=0, _
	        ColumnSize:=4, _
	        IsUnique:=false, _
	        IsKey:=false, _
	        AllowDbNull:=false, _
	        IsIdentity:=false, _
	        IsAutoIncrement:=false, _
	        DataTypeName:=Nothing, _
	        DataType:=GetType(Integer), _
            IsPrimaryKey:=False, _
	        HasDefaultValue:=False, _
	        DefaultValue:=Nothing, _
	        IsReadOnly:=false, _
            IsForeignKey:=True, _
            FkColumnName:="LCApplicationId", _
	        FkTableName:="LCApplication", _
	        NumericPrecision:=10, _
	        NumericScale:=255, _
	        ProviderSpecificDataType:=GetType(SqlInt32), _
            CoreDbType:="int")> _
		Public Overridable Property LCApplicationId() As System.Nullable(Of Integer)
			Get
				Return _LCApplicationId
			End Get
			Set
				' Any value is accepted, and the setter does not check that the referenced
				' LCApplication row exists.
				_LCApplicationId = value
			End Set
		End Property
		Private _LCApplicationId As System.Nullable(Of Integer)

		''' <summary>
		''' Although the name suggests a reference, the metadata declares no foreign key here.
		''' FkColumnName and FkTableName are Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute( _
	        DbType:=DbType.Int32, _
	        ColumnDescription:=Nothing, _
	        ColumnName:="AccountId", _
	        ColumnOrdinal:=0, _
	        ColumnSize:=4, _
	        IsUnique:=false, _
	        IsKey:=false, _
	        AllowDbNull:=false, _
	        IsIdentity:=false, _
	        IsAutoIncrement:=false, _
	        DataTypeName:=Nothing, _
	        DataType:=GetType(Integer), _
            IsPrimaryKey:=False, _
	        HasDefaultValue:=False, _
	        DefaultValue:=Nothing, _
	        IsReadOnly:=false, _
            IsForeignKey:=False, _
            FkColumnName:=Nothing, _
	        FkTableName:=Nothing, _
	        NumericPrecision:=10, _
	        NumericScale:=255, _
	        ProviderSpecificDataType:=GetType(SqlInt32), _
            CoreDbType:="int")> _
		Public Overridable Property AccountId() As System.Nullable(Of Integer)
			Get
				Return _AccountId
			End Get
			Set
				' Stored as given, with no range or existence check.
				_AccountId = value
			End Set
		End Property
		Private _AccountId As System.Nullable(Of Integer)

		''' <summary>
		''' The column is declared AllowDbNull False, but the property type still admits Nothing.
		''' This class does not enforce that gap.
		''' </summary>
		<AdDbColumnInfoAttribute( _
	        DbType:=DbType.Int32, _
	        ColumnDescription:=Nothing, _
	        ColumnName:="CreatedBy", _
	        ColumnOrdinal:=0, _
	        ColumnSize:=4, _
	        IsUnique:=false, _
	        IsKey:=false, _
	        AllowDbNull:=false, _
	        IsIdentity:=false, _
	        IsAutoIncrement:=false, _
	        DataTypeName:=Nothing, _
	        DataType:=GetType(Integer), _
            IsPrimaryKey:=False, _
	        HasDefaultValue:=False, _
	        DefaultValue:=Nothing, _
	        IsReadOnly:=false, _
            IsForeignKey:=False, _
            FkColumnName:=Nothing, _
	        FkTableName:=Nothing, _
	        NumericPrecision:=10, _
	        NumericScale:=255, _
	        ProviderSpecificDataType:=GetType(SqlInt32), _
            CoreDbType:="int")> _
		Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
			Get
				Return _CreatedBy
			End Get
			Set
				' Any value, including Nothing, is kept as given. Nothing here fills it in
				' automatically.
				_CreatedBy = value
			End Set
		End Property
		Private _CreatedBy As System.Nullable(Of Integer)

		''' <summary>
		''' Maps to the provider type SqlDateTime with DbType.DateTime. AllowDbNull is False, while
		''' the property can still hold Nothing.
		''' </summary>
		<AdDbColumnInfoAttribute( _
	        DbType:=DbType.DateTime, _
	        ColumnDescription:=Nothing, _
	        ColumnName:="CreatedOn", _
	        ColumnOrdinal:=0, _
	        ColumnSize:=8, _
	        IsUnique:=false, _
	        IsKey:=false, _
	        AllowDbNull:=false, _
	        IsIdentity:=false, _
	        IsAutoIncrement:=false, _
	        DataTypeName:=Nothing, _
	        DataType:=GetType(DateTime), _
            IsPrimaryKey:=False, _
	        HasDefaultValue:=False, _
	        DefaultValue:=Nothing, _
	        IsReadOnly:=false, _
            IsForeignKey:=False, _
            FkColumnName:=Nothing, _
	        FkTableName:=Nothing, _
	        NumericPrecision:=23, _
	        NumericScale:=3, _
	        ProviderSpecificDataType:=GetType(SqlDateTime), _
            CoreDbType:="datetime")> _
		Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
			Get
				Return _CreatedOn
			End Get
			Set
				' The value is stored exactly as passed. Nothing here converts it to another time
				' zone or rounds it to the column's precision.
				_CreatedOn = value
			End Set
		End Property
		Private _CreatedOn As System.Nullable(Of DateTime)

		''' <summary>
		''' Unlike the creation pair, this column and LastModifiedOn allow database nulls. Here
		''' Nothing in the property matches a value the column accepts.
		''' </summary>
		<AdDbColumnInfoAttribute( _
	        DbType:=DbType.Int32, _
	        ColumnDescription:=Nothing, _
	        ColumnName:="LastModifyBy", _
	        ColumnOrdinal:=0, _
	        ColumnSize:=4, _
	        IsUnique:=false, _
	        IsKey:=false, _
	        AllowDbNull:=True, _
	        IsIdentity:=false, _
	        IsAutoIncrement:=false, _
	        DataTypeName:=Nothing, _
	        DataType:=GetType(Integer), _
            IsPrimaryKey:=False, _
	        HasDefaultValue:=False, _
	        DefaultValue:=Nothing, _
	        IsReadOnly:=false, _
            IsForeignKey:=False, _
            FkColumnName:=Nothing, _
	        FkTableName:=Nothing, _
	        NumericPrecision:=10, _
	        NumericScale:=255, _
	        ProviderSpecificDataType:=GetType(SqlInt32), _
            CoreDbType:="int")> _
		Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
			Get
				Return _LastModifyBy
			End Get
			Set
				' Setting LastModifyBy does not touch LastModifiedOn, so a caller must update the
				' two separately.
				_LastModifyBy = value
			End Set
		End Property
		Private _LastModifyBy As System.Nullable(Of Integer)

		''' <summary>
		''' Nullable in both the property and the column metadata. Its size, precision and scale
		''' match CreatedOn's.
		''' </summary>
		<AdDbColumnInfoAttribute( _
	        DbType:=DbType.DateTime, _
	        ColumnDescription:=Nothing, _
	        ColumnName:="LastModifiedOn", _
	        ColumnOrdinal:=0, _
	        ColumnSize:=8, _
	        IsUnique:=false, _
	        IsKey:=false, _
	        AllowDbNull:=True, _
	        IsIdentity:=false, _
	        IsAutoIncrement:=false, _
	        DataTypeName:=Nothing, _
	        DataType:=GetType(DateTime), _
            IsPrimaryKey:=False, _
	        HasDefaultValue:=False, _
	        DefaultValue:=Nothing, _
	        IsReadOnly:=false, _
            IsForeignKey:=False, _
            FkColumnName:=Nothing, _
	        FkTableName:=Nothing, _
	        NumericPrecision:=23, _
	        NumericScale:=3, _
	        ProviderSpecificDataType:=GetType(SqlDateTime), _
            CoreDbType:="datetime")> _
		Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
			Get
				Return _LastModifiedOn
			End Get
			Set
				' Stored without validation, so LastModifiedOn may hold a value earlier than
				' CreatedOn unless callers prevent it.
				_LastModifiedOn = value
			End Set
		End Property
		''' <summary>
		''' Last of the seven backing fields. Each field is read and written only by its own
		''' property and by the full constructor.
		''' </summary>
		Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region " Methods "

#End Region
#Region "  Nested Types "

#End Region

    End Class ' End of hd_lc_AccountInfo
End Namespace
