' Holds one branch record as twelve private fields, each exposed through an Overridable property
' whose getter returns the field and whose setter stores the incoming value without any check.
' Each property carries an AdDbColumnInfoAttribute giving its column's name, DbType, size,
' nullability and key or foreign-key details, so the column metadata sits on the property itself.
' Two constructors fill the object: the empty one leaves every field at Nothing, and the full one
' copies each argument into its field. The class keeps no shared state and needs no call order;
' any property can be read or written at any time.
Option Explicit On
Imports System
Imports AdDataAccessComponent

Namespace Model
''' <summary>
''' A plain data holder that enforces nothing itself. BankListId, BranchCode, BranchName and
''' HighValue are marked in their attributes as not allowing database nulls, yet each can still be
''' Nothing here until a caller sets it. Because every property is Overridable, a derived class can
''' add behaviour to any getter or setter.
''' </summary>
Public Class b_BranchList
    ''' <summary>
    ''' Its attribute marks this as the identity, auto-increment, primary key and read-only column,
    ''' but that is metadata only; the setter below still accepts any value, including Nothing.
    ''' </summary>
    Private _BranchListId As System.Nullable(Of Integer)
    ''' <summary>
    ''' Its attribute declares it a foreign key to the BankListId column of b_BankList; no code here
    ''' checks that such a row exists.
    ''' </summary>
    Private _BankListId As System.Nullable(Of Integer)
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. The attribute sizes are 20 for
    ''' BranchCode, 100 for BranchName, 40 for Phone and 50 for Address, but no length check runs
    ''' here, so a longer value is held as it is.
    ''' </summary>
    Private _BranchCode As String
    Private _BranchName As String
    Private _Phone As String
    ''' <summary>
    ''' Nullable so that a missing value stays distinct from 0: a record with no FateDelay has
    ''' HasValue False, while one set to 0 has HasValue True and Value 0.
    ''' </summary>
    Private _FateDelay As System.Nullable(Of Integer)
    Private _Address As String
    ''' <summary>
    ''' Maps to a bit column. Nullable(Of Boolean) gives three states here (True, False and
    ''' Nothing), while the attribute says the column takes no null.
    ''' </summary>
    Private _HighValue As System.Nullable(Of Boolean)
    Private _CreatedBy As System.Nullable(Of Integer)
    ''' <summary>
    ''' The audit fields CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn all allow null per
    ''' their attributes. Nothing in this class fills them, so they hold only what the constructor
    ''' or a setter gave.
    ''' </summary>
    Private _CreatedOn As System.Nullable(Of DateTime)
    Private _LastModifiedBy As System.Nullable(Of Integer)
    Private _LastModifiedOn As System.Nullable(Of DateTime)

    
    ''' <summary>
    ''' Leaves every field at Nothing. Filling the properties afterwards through the setters gives
    ''' the same field values as passing them to the full constructor.
    ''' </summary>
    Public Sub New()
    End Sub
    
    ''' <summary>
    ''' Arguments are positional, and several share a type: five are Nullable(Of Integer) and four
    ''' are String. Swapping two of the same type still compiles; for example, passing a bank id
    ''' first stores it as BranchListId.
    ''' </summary>
    Public Sub New( _
                    ByVal branchlistid As System.Nullable(Of Integer), _
                    ByVal banklistid As System.Nullable(Of Integer), _
                    ByVal branchcode As String, _
                    ByVal branchname As String, _
                    ByVal phone As String, _
                    ByVal fatedelay As System.Nullable(Of Integer), _
                    ByVal address As String, _
                    ByVal highvalue As System.Nullable(Of Boolean), _
                    ByVal createdby As System.Nullable(Of Integer), _
                    ByVal createdon As System.Nullable(Of DateTime), _
                    ByVal lastmodifiedby As System.Nullable(Of Integer), _
                    ByVal lastmodifiedon As System.Nullable(Of DateTime) _
                    )
		' Each argument goes straight into its backing field rather than through the Overridable
		' setters, so a setter override in a derived class does not run during construction.
		Me._BranchListId = branchlistid
		Me._BankListId = banklistid
		Me._BranchCode = branchcode
		Me._BranchName = branchname
		Me._Phone = phone
		Me._FateDelay = fatedelay
		Me._Address = address
		Me._HighValue = highvalue
		Me._CreatedBy = createdby
		Me._CreatedOn = createdon
		Me._LastModifiedBy = lastmodifiedby
		Me._LastModifiedOn = lastmodifiedon
    
    End Sub
    
    '<summary>
    'Property Accessor for BranchListId.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BranchListId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property BranchListId() As System.Nullable(Of Integer)
        Get
            ' Returns the stored value as is; Nothing means no id has been given, for example on
            ' an object made with the empty constructor.
            Dim currentValue As System.Nullable(Of Integer) = _BranchListId
            Return _BranchListId
        End Get
        Set
			' The read-only flag in the attribute is not applied here, so code can overwrite or
			' clear the key at any time.
			_BranchListId = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for BankListId.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BankListId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="BankListId", FkTableName:="b_BankList", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property BankListId() As System.Nullable(Of Integer)
        Get
            ' Returns whatever was last stored; an id that refers to no b_BankList row is returned
            ' just the same.
            Dim currentValue As System.Nullable(Of Integer) = _BankListId
            Return _BankListId
        End Get
        Set
			_BankListId = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for BranchCode.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BranchCode", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), coreDbType:="varchar")> _
    Public Overridable Property BranchCode() As String
        Get
            ' The attribute sets IsUnique to False, and this class does not compare codes either,
            ' so two objects may hold the same BranchCode.
            Dim currentValue As String = _BranchCode
            Return _BranchCode
        End Get
        Set
			_BranchCode = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for BranchName.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BranchName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), coreDbType:="varchar")> _
    Public Overridable Property BranchName() As String
        Get
            ' Returned unchanged, with no trimming or case change; a value longer than the 100 set
            ' in the attribute comes back in full.
            Dim currentValue As String = _BranchName
            Return _BranchName
        End Get
        Set
			_BranchName = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for Phone.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Phone", ColumnOrdinal:=0, ColumnSize:=40, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), coreDbType:="varchar")> _
    Public Overridable Property Phone() As String
        Get
            ' Phone is one of the string columns whose attribute allows null, so Nothing here
            ' matches an empty column.
            Dim currentValue As String = _Phone
            Return _Phone
        End Get
        Set
			_Phone = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for FateDelay.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FateDelay", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property FateDelay() As System.Nullable(Of Integer)
        Get
            ' Callers reading Value on a Nothing result get an InvalidOperationException; HasValue
            ' or GetValueOrDefault avoids it, and GetValueOrDefault returns 0.
            Dim currentValue As System.Nullable(Of Integer) = _FateDelay
            Return _FateDelay
        End Get
        Set
			_FateDelay = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for Address.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Address", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), coreDbType:="varchar")> _
    Public Overridable Property Address() As String
        Get
            ' Address allows null per its attribute; like the other strings it is returned exactly
            ' as stored.
            Dim currentValue As String = _Address
            Return _Address
        End Get
        Set
			_Address = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for HighValue.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="HighValue", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), coreDbType:="bit")> _
    Public Overridable Property HighValue() As System.Nullable(Of Boolean)
        Get
            ' Reading Value while this is Nothing throws InvalidOperationException;
            ' GetValueOrDefault gives False, which cannot be told apart from a stored False.
            Dim currentValue As System.Nullable(Of Boolean) = _HighValue
            Return _HighValue
        End Get
        Set
			_HighValue = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for CreatedBy.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
        Get
            ' Returns Nothing until a caller or the full constructor supplies a creator id; the
            ' class never sets it on its own.
            Dim currentValue As System.Nullable(Of Integer) = _CreatedBy
            Return _CreatedBy
        End Get
        Set
			_CreatedBy = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for CreatedOn.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
    Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
        Get
            ' The attribute names SqlDateTime as the provider type, whose range is narrower than
            ' DateTime's; the setter does not check this, so an out-of-range date is held here
            ' unchanged.
            Dim currentValue As System.Nullable(Of DateTime) = _CreatedOn
            Return _CreatedOn
        End Get
        Set
			_CreatedOn = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for LastModifiedBy.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), coreDbType:="int")> _
    Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
        Get
            ' Like CreatedBy, this changes only through the constructor or the setter; changing
            ' another property does not update it.
            Dim currentValue As System.Nullable(Of Integer) = _LastModifiedBy
            Return _LastModifiedBy
        End Get
        Set
			_LastModifiedBy = Value
        End Set
    End Property

    '<summary>
    'Property Accessor for LastModifiedOn.
    '</summary>	
    <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), coreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
        Get
            ' Reading or writing any other property leaves this value unchanged, so it reflects a
            ' modification time only if callers keep it in step.
            Dim currentValue As System.Nullable(Of DateTime) = _LastModifiedOn
            Return _LastModifiedOn
        End Get
        Set
			_LastModifiedOn = Value
        End Set
    End Property

End Class
End Namespace
