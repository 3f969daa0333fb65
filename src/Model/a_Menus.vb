' Holds one menu row as a plain in-memory object: each private field backs one public property,
' and each property carries an AdDbColumnInfo attribute giving its column name, database type,
' size, precision and nullability. Values get in through the parameterless constructor followed by
' property sets, or all at once through the positional constructor. The getters and setters only
' read and write their field, with no checks or conversions. Any nullability, length or key rule
' stated in the attributes is therefore left to whatever code reads those attributes and moves
' data to and from the database.
Namespace Model

''' <summary>
''' Every property is Overridable, so a derived type can replace how a value is stored or returned.
''' The column attributes sit on these base declarations.
''' </summary>
Public Class a_Menus
Inherits AdEntity
		#Region "Member Variables"

    ''' <summary>
    ''' MenuId is Nothing until a value is assigned, because this class never generates it. The
    ''' attribute on MenuId marks the column as an identity.
    ''' </summary>
    Private _MenuId As System.Nullable(Of Decimal)
    Private _ModuleId As System.Nullable(Of Int32)
    Private _MenuCaption As String
    Private _Description As String
    ''' <summary>
    ''' ParentMenuId has the same Nullable Decimal type as MenuId, so a MenuId value can be copied
    ''' into it without conversion. Nothing here means the column value is null.
    ''' </summary>
    Private _ParentMenuId As System.Nullable(Of Decimal)
    Private _NavigateURL As String
    ''' <summary>
    ''' IsActive is a Nullable Boolean and can hold True, False or Nothing in memory, even though
    ''' its column is declared as not allowing nulls.
    ''' </summary>
    Private _IsActive As System.Nullable(Of Boolean)
    Private _CreatedBy As System.Nullable(Of Int32)
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifyBy As System.Nullable(Of Int32)
    Private _LastModifiedOn As System.Nullable(Of DateTime)
    Private _SequenceNo As System.Nullable(Of Decimal)
    ''' <summary>
    ''' The name is used as it stands. The field holds an optional Guid that mirrors a
    ''' uniqueidentifier column.
    ''' </summary>
    Private _msrepl_tran_version As System.Nullable(Of System.Guid)
    Private _IsReport As System.Nullable(Of Boolean)
    Private _Heading As String
    Private _MelleLioReportNo As String
    Private _BankReportNo As String
    Private _MenuCode As System.Nullable(Of Int32)
		#End Region

		#Region "Constructors"

	''' <summary>
	''' After this constructor runs, every Nullable field has no value and every String field is
	''' Nothing, not an empty string. Fill the properties one by one before the object is used.
	''' </summary>
	Public Sub New()

    End Sub

    ''' <summary>
    ''' The arguments are positional and follow the field declaration order exactly, and neighbours
    ''' often share a type (for example createdby and lastmodifyby are both Nullable Int32).
    ''' Swapping two arguments of the same type still compiles but stores the values in the wrong
    ''' columns. Pass Nothing for menuid when the identity column will assign the key.
    ''' </summary>
    Public Sub New(ByVal menuid As System.Nullable(Of Decimal), _
    				ByVal moduleid As System.Nullable(Of Int32), _
    				ByVal menucaption As String, _
    				ByVal description As String, _
    				ByVal parentmenuid As System.Nullable(Of Decimal), _
    				ByVal navigateurl As String, _
    				ByVal isactive As System.Nullable(Of Boolean), _
    				ByVal createdby As System.Nullable(Of Int32), _
    				ByVal createdon As System.Nullable(Of DateTime), _
    				ByVal lastmodifyby As System.Nullable(Of Int32), _
    				ByVal lastmodifiedon As System.Nullable(Of DateTime), _
    				ByVal sequenceno As System.Nullable(Of Decimal), _
    				ByVal msrepl_tran_version As System.Nullable(Of System.Guid), _
    				ByVal isreport As System.Nullable(Of Boolean), _
    				ByVal heading As String, _
    				ByVal mellelioreportno As String, _
    				ByVal bankreportno As String, _
    				ByVal menucode As System.Nullable(Of Int32))
    	' Every argument is copied directly into its field with no validation. Nothing, empty
    	' strings and out-of-range numbers are stored exactly as given.
    	Me._MenuId = menuid
    	Me._ModuleId = moduleid
    	Me._MenuCaption = menucaption
    	Me._Description = description
    	Me._ParentMenuId = parentmenuid
    	Me._NavigateURL = navigateurl
    	Me._IsActive = isactive
    	Me._CreatedBy = createdby
    	Me._CreatedOn = createdon
    	Me._LastModifyBy = lastmodifyby
    	Me._LastModifiedOn = lastmodifiedon
    	Me._SequenceNo = sequenceno
    	Me._msrepl_tran_version = msrepl_tran_version
    	Me._IsReport = isreport
    	Me._Heading = heading
    	Me._MelleLioReportNo = mellelioreportno
    	Me._BankReportNo = bankreportno
    	Me._MenuCode = menucode
    End Sub
		#End Region

		#Region "Public Properties"

	''' <summary>
	''' MenuId is the primary key and an identity, auto-increment, read-only column of type numeric
	''' with precision 18 and scale 0. The database produces the value, so it holds whole numbers of
	''' up to 18 digits. The setter still accepts any value, so respecting IsReadOnly falls to the
	''' code that builds the insert and update statements.
	''' </summary>
	<AdDbColumnInfo(DbType:=System.Data.DbType.Decimal,ColumnDescription:=Nothing,ColumnName:="MenuId",ColumnOrdinal:=0,ColumnSize:=17,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=True,IsAutoIncrement:=True,DataTypeName:=Nothing,DataType:=GetType(Decimal),IsPrimaryKey:=True,HasDefaultValue:=False,IsReadOnly:=True,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=18,NumericScale:=0,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="numeric")>
	Public Overridable Property MenuId() As System.Nullable(Of Decimal)
        Get
                Return Me._MenuId
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._MenuId = value
        End Set
    End Property
    ''' <summary>
    ''' ModuleId maps to a non-null int column of size 4. The Nullable wrapper still lets the
    ''' property hold Nothing, so code that saves this object must supply a value.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:=Nothing,ColumnName:="ModuleId",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property ModuleId() As System.Nullable(Of Int32)
        Get
                Return Me._ModuleId
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._ModuleId = value
        End Set
    End Property
    ''' <summary>
    ''' MenuCaption maps to a non-null varchar column of size 100. The setter neither trims nor
    ''' checks length, so a caption longer than 100 characters reaches the database unchanged.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String,ColumnDescription:=Nothing,ColumnName:="MenuCaption",ColumnOrdinal:=0,ColumnSize:=100,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")>
	Public Overridable Property MenuCaption() As String
        Get
                Return Me._MenuCaption
        End Get
        Set(ByVal value As String)
            Me._MenuCaption = value
        End Set
    End Property
    ''' <summary>
    ''' Description maps to a non-null varchar column of size 200. As with MenuCaption, length and
    ''' Nothing are not checked here.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String,ColumnDescription:=Nothing,ColumnName:="Description",ColumnOrdinal:=0,ColumnSize:=200,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")>
	Public Overridable Property Description() As String
        Get
                Return Me._Description
        End Get
        Set(ByVal value As String)
            Me._Description = value
        End Set
    End Property
    ''' <summary>
    ''' ParentMenuId is the only decimal column in this class that allows nulls. Its attribute gives
    ''' precision 10, unlike the 18 declared for MenuId. IsForeignKey is False and the Fk names are
    ''' Nothing, so the attribute declares no link to another table.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal,ColumnDescription:=Nothing,ColumnName:="ParentMenuId",ColumnOrdinal:=0,ColumnSize:=17,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Decimal),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=0,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="numeric")>
	Public Overridable Property ParentMenuId() As System.Nullable(Of Decimal)
        Get
                Return Me._ParentMenuId
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._ParentMenuId = value
        End Set
    End Property
    ''' <summary>
    ''' NavigateURL maps to a nullable varchar column of size 200. Nothing and an empty string are
    ''' different values here and are stored as given.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String,ColumnDescription:=Nothing,ColumnName:="NavigateURL",ColumnOrdinal:=0,ColumnSize:=200,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="varchar")>
	Public Overridable Property NavigateURL() As String
        Get
                Return Me._NavigateURL
        End Get
        Set(ByVal value As String)
            Me._NavigateURL = value
        End Set
    End Property
    ''' <summary>
    ''' IsActive maps to a bit column that does not allow nulls. A property left at Nothing has no
    ''' value to send for a column that requires one.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsActive",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=False,IsKey:=False,AllowDbNull:=False,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),CoreDbType:="bit")>
	Public Overridable Property IsActive() As System.Nullable(Of Boolean)
        Get
                Return Me._IsActive
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._IsActive = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedBy, CreatedOn, LastModifyBy and LastModifiedOn are all nullable in their attributes.
    ''' No code in this class sets them automatically; callers fill them.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:=Nothing,ColumnName:="CreatedBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
        Get
                Return Me._CreatedBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._CreatedBy = value
        End Set
    End Property
    ''' <summary>
    ''' CreatedOn maps to a SQL Server datetime column, listed with precision 23 and scale 3. That
    ''' type holds fewer fractional-second digits than DateTime ticks, so a value read back may
    ''' differ slightly from the one assigned.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime,ColumnDescription:=Nothing,ColumnName:="CreatedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>
	Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
                Return Me._CreatedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._CreatedOn = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifyBy uses the same nullable int mapping as CreatedBy. Assigning one does not change
    ''' the other.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:=Nothing,ColumnName:="LastModifyBy",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property LastModifyBy() As System.Nullable(Of Int32)
        Get
                Return Me._LastModifyBy
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            Me._LastModifyBy = value
        End Set
    End Property
    ''' <summary>
    ''' LastModifiedOn has the same datetime mapping, and the same limit on fractional seconds, as
    ''' CreatedOn.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.DateTime,ColumnDescription:=Nothing,ColumnName:="LastModifiedOn",ColumnOrdinal:=0,ColumnSize:=8,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(DateTime),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=23,NumericScale:=3,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType:="datetime")>
	Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
                Return Me._LastModifiedOn
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            Me._LastModifiedOn = value
        End Set
    End Property
    ''' <summary>
    ''' SequenceNo maps to a nullable numeric column with precision 18 and scale 0, so the column
    ''' keeps no digits after the decimal point. In memory the property can still hold a fractional
    ''' Decimal such as 2.5.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Decimal,ColumnDescription:=Nothing,ColumnName:="SequenceNo",ColumnOrdinal:=0,ColumnSize:=17,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Decimal),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=18,NumericScale:=0,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDecimal),CoreDbType:="numeric")>
	Public Overridable Property SequenceNo() As System.Nullable(Of Decimal)
        Get
                Return Me._SequenceNo
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            Me._SequenceNo = value
        End Set
    End Property
    ''' <summary>
    ''' This mapping sets HasDefaultValue to True with DefaultValue 0 on a uniqueidentifier column
    ''' that allows nulls. The field itself still starts as Nothing, because no code here applies
    ''' DefaultValue.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Guid,ColumnDescription:=Nothing,ColumnName:="msrepl_tran_version",ColumnOrdinal:=0,ColumnSize:=16,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(System.Guid),IsPrimaryKey:=False,HasDefaultValue:=True,IsReadOnly:=False,DefaultValue:=0,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlGuid),CoreDbType:="uniqueidentifier")>
	Public Overridable Property msrepl_tran_version() As System.Nullable(Of System.Guid)
        Get
                Return Me._msrepl_tran_version
        End Get
        Set(ByVal value As System.Nullable(Of System.Guid))
            Me._msrepl_tran_version = value
        End Set
    End Property
    ''' <summary>
    ''' IsReport maps to a nullable bit column with HasDefaultValue True and DefaultValue 0. The
    ''' property stays Nothing until it is set, so in memory Nothing and False are different.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Boolean,ColumnDescription:=Nothing,ColumnName:="IsReport",ColumnOrdinal:=0,ColumnSize:=1,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Boolean),IsPrimaryKey:=False,HasDefaultValue:=True,IsReadOnly:=False,DefaultValue:=0,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean),CoreDbType:="bit")>
	Public Overridable Property IsReport() As System.Nullable(Of Boolean)
        Get
                Return Me._IsReport
        End Get
        Set(ByVal value As System.Nullable(Of Boolean))
            Me._IsReport = value
        End Set
    End Property
    ''' <summary>
    ''' Heading maps to an nvarchar column of size 128, unlike the varchar columns MenuCaption and
    ''' Description. Its attribute declares an empty-string default, but the field still starts as
    ''' Nothing after the parameterless constructor.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String,ColumnDescription:=Nothing,ColumnName:="Heading",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=True,IsReadOnly:=False,DefaultValue:="",IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="nvarchar")>
	Public Overridable Property Heading() As String
        Get
                Return Me._Heading
        End Get
        Set(ByVal value As String)
            Me._Heading = value
        End Set
    End Property
    ''' <summary>
    ''' The name is used as it stands. The column is nvarchar of size 128, nullable, with a declared
    ''' empty-string default, and nothing here enforces the length.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String,ColumnDescription:=Nothing,ColumnName:="MelleLioReportNo",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=True,IsReadOnly:=False,DefaultValue:="",IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="nvarchar")>
	Public Overridable Property MelleLioReportNo() As String
        Get
                Return Me._MelleLioReportNo
        End Get
        Set(ByVal value As String)
            Me._MelleLioReportNo = value
        End Set
    End Property
    ''' <summary>
    ''' This column is nvarchar(128) and nullable, with an empty-string default, matching Heading
    ''' and MelleLioReportNo.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.String,ColumnDescription:=Nothing,ColumnName:="BankReportNo",ColumnOrdinal:=0,ColumnSize:=128,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(String),IsPrimaryKey:=False,HasDefaultValue:=True,IsReadOnly:=False,DefaultValue:="",IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=255,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString),CoreDbType:="nvarchar")>
	Public Overridable Property BankReportNo() As String
        Get
                ' The getter returns whatever was last assigned, including Nothing. It does not
                ' substitute the declared column default.
                Return Me._BankReportNo
        End Get
        Set(ByVal value As String)
            Me._BankReportNo = value
        End Set
    End Property
    ''' <summary>
    ''' MenuCode maps to a nullable int column and is separate from the MenuId key. IsUnique and
    ''' IsKey are both False, so this attribute does not require codes to differ between rows.
    ''' </summary>
    <AdDbColumnInfo(DbType:=System.Data.DbType.Int32,ColumnDescription:=Nothing,ColumnName:="MenuCode",ColumnOrdinal:=0,ColumnSize:=4,IsUnique:=False,IsKey:=False,AllowDbNull:=True,IsIdentity:=False,IsAutoIncrement:=False,DataTypeName:=Nothing,DataType:=GetType(Int32),IsPrimaryKey:=False,HasDefaultValue:=False,IsReadOnly:=False,DefaultValue:=Nothing,IsForeignKey:=False,FkColumnName:=Nothing,FkTableName:=Nothing,NumericPrecision:=10,NumericScale:=255,ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32),CoreDbType:="int")>
	Public Overridable Property MenuCode() As System.Nullable(Of Int32)
        Get
                Return Me._MenuCode
        End Get
        Set(ByVal value As System.Nullable(Of Int32))
            ' The setter accepts any Int32 value or Nothing without checking it against other
            ' menus.
            Me._MenuCode = value
        End Set
    End Property
    
		#End Region

End Class

End Namespace
