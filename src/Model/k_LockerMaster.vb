' Holds one locker record as twelve private fields, each exposed through an Overridable property
' whose getter returns the field and whose setter stores the value unchanged, with no validation,
' trimming or change tracking. Every property carries an AdDbColumnInfoAttribute describing its
' matching database column: name, DbType, size, nullability, and key and foreign-key flags.
' Nothing in the class reads these attributes, so they matter only to code that inspects them by
' reflection. An object is filled either by the parameterless constructor followed by property
' sets, or in one step by the twelve-argument constructor. Fields belong to each instance, and no
' call order is required.
Imports System
Namespace Model
    ''' <summary>
    ''' All properties are Overridable, so a subclass can change how any value is stored or read
    ''' without changing callers that use this type.
    ''' </summary>
    Public Class k_LockerMaster


        ''' <summary>
        ''' LockerEntryId: 
        ''' </summary>
        Private _LockerEntryId As Nullable(Of Integer)
        ''' <summary>
        ''' LockerTypeId: 
        ''' </summary>
        Private _LockerTypeId As Nullable(Of Integer)
        ''' <summary>
        ''' LockerNumber: 
        ''' </summary>
        Private _LockerNumber As String
        ''' <summary>
        ''' NumberOfKey: 
        ''' </summary>
        Private _NumberOfKey As Nullable(Of Integer)
        ''' <summary>
        ''' KeyNumber: 
        ''' </summary>
        Private _KeyNumber As String
        ''' <summary>
        ''' Fees: 
        ''' </summary>
        Private _Fees As Nullable(Of Decimal)
        ''' <summary>
        ''' Location: 
        ''' </summary>
        Private _Location As String
        ''' <summary>
        ''' StatusOfLocker: 
        ''' </summary>
        Private _StatusOfLocker As Nullable(Of Boolean)
        ''' <summary>
        ''' CreatedBy: 
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' CreatedOn: 
        ''' </summary>
        Private _CreatedOn As Nullable(Of Date)
        ''' <summary>
        ''' LastModifyBy: 
        ''' </summary>
        Private _LastModifyBy As Nullable(Of Integer)
        ''' <summary>
        ''' LastModifiedOn: 
        ''' </summary>
        Private _LastModifiedOn As Nullable(Of Date)


        ''' <summary>
        ''' Initializes a new instance of the k_LockerMaster class.
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Initializes a new instance of the k_LockerMaster class.
        ''' </summary>
        Public Sub New(ByVal lockerentryid As Nullable(Of Integer), ByVal lockertypeid As Nullable(Of Integer), ByVal lockernumber As String, ByVal numberofkey As Nullable(Of Integer), ByVal keynumber As String, ByVal fees As Nullable(Of Decimal), ByVal location As String, ByVal statusoflocker As Nullable(Of Boolean), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            ' Arguments are copied into fields purely by position, in the same order as the field
            ' declarations. Several parameters share the type Nullable(Of Integer), so a swap
            ' compiles silently: passing (1, 5, ...) instead of (5, 1, ...) exchanges
            ' LockerEntryId and LockerTypeId with no error. Named arguments such as
            ' lockertypeid:=5 avoid this.
            Me._LockerEntryId = lockerentryid
            Me._LockerTypeId = lockertypeid
            Me._LockerNumber = lockernumber
            ' A Nothing count is stored as Nothing rather than 0, so an unknown number of keys
            ' stays distinguishable from zero keys.
            Me._NumberOfKey = numberofkey
            Me._KeyNumber = keynumber
            ' A Nothing fee is kept as Nothing, not turned into 0, so a missing fee can still be
            ' told apart from a zero fee.
            Me._Fees = fees
            Me._Location = location
            ' statusoflocker may be Nothing, which gives the object three states: True, False and
            ' unset.
            Me._StatusOfLocker = statusoflocker
            ' The four audit values are taken exactly as given. Nothing here stamps the current
            ' user or time, so a caller that passes Nothing leaves them unset.
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifyBy = lastmodifyby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' Gets and sets the LockerEntryId property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LockerEntryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LockerEntryId() As Nullable(Of Integer)
            Get
                ' On an object built by the parameterless constructor, this returns Nothing until
                ' a value is set. The attribute marks the column as identity, primary key,
                ' read-only and not nullable.
                Return Me._LockerEntryId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' The setter accepts any value, including Nothing or an id already held by another
                ' object. Uniqueness of the key is not checked here.
                Me._LockerEntryId = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the LockerTypeId property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LockerTypeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LockerTypeId", FkTableName:="k_LockerType", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LockerTypeId() As Nullable(Of Integer)
            Get
                ' According to its attribute, this value refers to LockerTypeId in k_LockerType.
                ' The getter does not look up or verify that row.
                Return Me._LockerTypeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Nothing is accepted, matching AllowDbNull:=True on this column.
                Me._LockerTypeId = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the LockerNumber property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="LockerNumber", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property LockerNumber() As String
            Get
                ' The attribute gives a varchar size of 50, but the object enforces no length
                ' limit: a 60-character string set here comes back as 60 characters.
                Return Me._LockerNumber
            End Get
            Set(ByVal value As String)
                Me._LockerNumber = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the NumberOfKey property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NumberOfKey", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property NumberOfKey() As Nullable(Of Integer)
            Get
                Return Me._NumberOfKey
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Any Integer, including 0 or a negative number, is stored as given.
                Me._NumberOfKey = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the KeyNumber property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="KeyNumber", ColumnOrdinal:=0, ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property KeyNumber() As String
            Get
                ' Held as text rather than a number, so a value with leading zeros such as 007
                ' keeps them. The attribute gives a column size of 50, which is not checked here.
                Return Me._KeyNumber
            End Get
            Set(ByVal value As String)
                Me._KeyNumber = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the Fees property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="Fees", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")>
        Public Overridable Property Fees() As Nullable(Of Decimal)
            Get
                ' The attribute pairs this column with money and SqlMoney, which holds four
                ' decimal places. The Decimal here keeps whatever scale it is given, so 12.345678
                ' is held with all six decimal places while it stays in the object.
                Return Me._Fees
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._Fees = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the Location property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Location", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")>
        Public Overridable Property Location() As String
            Get
                ' The column size in the attribute is 100, double that of the other two text
                ' columns. As with those, the object applies no length check.
                Return Me._Location
            End Get
            Set(ByVal value As String)
                Me._Location = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the StatusOfLocker property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="StatusOfLocker", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")>
        Public Overridable Property StatusOfLocker() As Nullable(Of Boolean)
            Get
                ' The value can be True, False or Nothing. In a VB If statement a Nothing value
                ' counts as False, so code that must tell unset apart from False should test
                ' HasValue first.
                Return Me._StatusOfLocker
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                ' The setter does not touch LastModifiedOn or LastModifyBy, so changing the status
                ' leaves the audit fields as they were.
                Me._StatusOfLocker = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the CreatedBy property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                ' Nothing in this class fills this automatically. It stays Nothing unless the
                ' constructor argument or the setter supplies a value.
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the CreatedOn property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                ' The attribute gives datetime with a scale of 3. The Date held here keeps its
                ' full .NET precision in the object regardless of that scale.
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the LastModifyBy property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifyBy() As Nullable(Of Integer)
            Get
                ' This is set independently of CreatedBy. No rule here ties the two together or
                ' requires both to be present.
                Return Me._LastModifyBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._LastModifyBy = value
            End Set
        End Property

        ''' <summary>
        ''' Gets and sets the LastModifiedOn property.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                ' This stays Nothing until assigned, and the class never updates it when other
                ' setters run. A caller that changes Fees and wants the change recorded must set
                ' this itself.
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                ' No comparison is made with CreatedOn, so a value earlier than CreatedOn is
                ' stored without complaint.
                Me._LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
