' Holds one user login record in memory: the user, a session identifier, login and logout times,
' an offline flag, an organisation element, creation and modification stamps, and free-form login
' text. Each value lives in a private nullable or string field and is exposed through an
' Overridable property. Each property carries an AdDbColumnInfoAttribute describing its database
' column: name, SQL type, size, nullability and key or identity flags. The class has no behaviour
' of its own and does not check values against that metadata. Callers either set properties one by
' one after the parameterless constructor, or pass everything at once to the twelve-argument
' constructor. Option Strict Off lets implicit narrowing conversions and late-bound calls compile
' in this file.
Option Strict Off

Imports Pelravia.Bank.Model
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports AdDataAccessComponent.DalCore
Imports AdDataAccessComponent.Marshalling


Namespace Model

    ''' <summary>
    ''' Plain mutable holder whose members are all Overridable, so a derived class can intercept any
    ''' get or set. A fresh instance has every Nullable field with HasValue False and both strings
    ''' Nothing.
    ''' </summary>
    Public Class b_UserLogTime

#Region "Variables"

        ''' <summary>
        ''' Nullable, so an object can exist without an id even though the column metadata marks it
        ''' as a non-null identity primary key.
        ''' </summary>
        Private _UserLogTimeId As Nullable(Of Integer)
        ''' <summary>
        ''' Decimal backs a numeric column with precision 18 and scale 0. The field can still hold
        ''' fractions or larger magnitudes, because nothing here rounds or rejects them.
        ''' </summary>
        Private _UserId As Nullable(Of Decimal)
        ''' <summary>
        ''' The metadata gives a non-null varchar of at most 50 characters. This field accepts
        ''' Nothing and strings of any length.
        ''' </summary>
        Private _SessionId As String
        ''' <summary>
        ''' The column metadata disallows null for LoginTime.
        ''' </summary>
        Private _LoginTime As Nullable(Of System.DateTime)
        ''' <summary>
        ''' Unlike LoginTime, this column allows null, so leaving it without a value matches the
        ''' metadata.
        ''' </summary>
        Private _LogoutTime As Nullable(Of System.DateTime)
        ''' <summary>
        ''' The column has a recorded default of 0. This field still starts empty rather than False
        ''' until something assigns it.
        ''' </summary>
        Private _IsOffline As Nullable(Of Boolean)
        ''' <summary>
        ''' Nullable in both the field and the column metadata.
        ''' </summary>
        Private _OrgElementId As Nullable(Of Integer)
        ''' <summary>
        ''' The two "by" fields are Integer, while UserId above is Decimal. Copying a user id into
        ''' them relies on a narrowing conversion, which Option Strict Off permits at compile time.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' Set only by callers; nothing in this class stamps the time automatically.
        ''' </summary>
        Private _CreatedOn As Nullable(Of System.DateTime)
        ''' <summary>
        ''' Note the spelling LastModifyBy, which matches the column name in its attribute.
        ''' </summary>
        Private _LastModifyBy As Nullable(Of Integer)
        ''' <summary>
        ''' Like CreatedOn, this field is never updated by the class itself, including when other
        ''' properties change.
        ''' </summary>
        Private _LastModifiedOn As Nullable(Of System.DateTime)
        ''' <summary>
        ''' The metadata allows up to 4000 varchar characters and null. The field has no limit of
        ''' its own.
        ''' </summary>
        Private _LoginInfo As String

#End Region


        ' Default Constructor Added By Default So That Object can Be Created With No Value Passed

#Region " Constructors "

        ''' <summary>
        ''' Default Constructor
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Enhanced Constructor
        ''' </summary>
        ''' <remarks></remarks>
        Sub New(ByVal userlogtimeid As Nullable(Of Integer), _
                ByVal userid As Nullable(Of Decimal), _
                ByVal sessionid As String, _
                ByVal logintime As Nullable(Of System.DateTime), _
                ByVal logouttime As Nullable(Of System.DateTime), _
                ByVal isoffline As Nullable(Of Boolean), _
                ByVal orgelementid As Nullable(Of Integer), _
                ByVal createdby As Nullable(Of Integer), _
                ByVal createdon As Nullable(Of System.DateTime), _
                ByVal lastmodifyby As Nullable(Of Integer), _
                ByVal lastmodifiedon As Nullable(Of System.DateTime), _
                ByVal logininfo As String)

            ' Each argument is copied straight into its field with no checks. Four parameters are
            ' Nullable(Of Integer) and four are Nullable(Of DateTime). Swapping two positional
            ' arguments of the same type, such as createdby and lastmodifyby, therefore compiles
            ' and silently stores each in the other's column.
            _UserLogTimeId = userlogtimeid
            _UserId = userid
            ' String arguments are stored by reference. Nothing stays Nothing and is not converted
            ' to an empty string.
            _SessionId = sessionid
            ' Passing Nothing leaves the field without a value, although the LoginTime column is
            ' marked non-null.
            _LoginTime = logintime
            _LogoutTime = logouttime
            ' Passing Nothing leaves IsOffline empty, not False. The column default of 0 exists
            ' only as metadata.
            _IsOffline = isoffline
            _OrgElementId = orgelementid
            ' The audit arguments are taken as given. Passing the same value for createdon and
            ' lastmodifiedon is allowed and nothing compares them.
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
            ' Last assignment. All twelve fields are set, so no field keeps a value from the
            ' parameterless path.
            _LoginInfo = logininfo

        End Sub

#End Region


#Region "Properties"

        ''' <summary>
        ''' UserLogTimeId Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="UserLogTimeId", _
                 DataType:=GetType(Integer), _
                 CoreDbType:="int", _
                 DbType:=DbType.Int32, _
                 ColumnSize:=4, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=10, _
                 NumericScale:=255, _
                 AllowDbNull:=False, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=True, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=True, _
                 IsIdentity:=True, _
                 IsAutoIncrement:=True, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32) _
                 )> _
        Public Overridable Property UserLogTimeId() As Nullable(Of Integer)
            Get
                ' Returns the stored Nullable as is. Callers must test HasValue before reading
                ' Value, which throws when no id has been assigned.
                Return _UserLogTimeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Stores any value, including Nothing or a duplicate id. The IsReadOnly and
                ' IsIdentity flags in the attribute are not consulted here.
                _UserLogTimeId = value
            End Set
        End Property

        ''' <summary>
        ''' UserId Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="UserId", _
                 DataType:=GetType(Decimal), _
                 CoreDbType:="numeric", _
                 DbType:=DbType.Decimal, _
                 ColumnSize:=17, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=18, _
                 NumericScale:=0, _
                 AllowDbNull:=False, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlDecimal) _
                 )> _
        Public Overridable Property UserId() As Nullable(Of Decimal)
            Get
                ' Returns the stored value unchanged. With scale 0 in the metadata, a value such
                ' as 12.5 held here has no exact counterpart in the column.
                Return _UserId
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                ' No range or scale check. A value over 18 digits is kept in memory even though
                ' the column precision cannot hold it.
                _UserId = value
            End Set
        End Property

        ''' <summary>
        ''' SessionId Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="SessionId", _
                 DataType:=GetType(String), _
                 CoreDbType:="varchar", _
                 DbType:=DbType.String, _
                 ColumnSize:=50, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=255, _
                 NumericScale:=255, _
                 AllowDbNull:=False, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlString) _
                 )> _
        Public Overridable Property SessionId() As String
            Get
                ' May return Nothing if the parameterless constructor was used and no session was
                ' assigned.
                Return _SessionId
            End Get
            Set(ByVal value As String)
                ' Accepts a 60-character string just as readily as a 10-character one; the 50
                ' limit exists only in the attribute.
                _SessionId = value
            End Set
        End Property

        ''' <summary>
        ''' LoginTime Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="LoginTime", _
                 DataType:=GetType(Date), _
                 CoreDbType:="datetime", _
                 DbType:=DbType.DateTime, _
                 ColumnSize:=8, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=23, _
                 NumericScale:=3, _
                 AllowDbNull:=False, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime) _
                 )> _
        Public Overridable Property LoginTime() As Nullable(Of System.DateTime)
            Get
                ' The metadata lists scale 3 for this datetime column. A DateTime here can carry
                ' finer fractions of a second than the column records.
                Return _LoginTime
            End Get
            Set(ByVal value As Nullable(Of System.DateTime))
                ' Stores the value as given, including its Kind; no time-zone conversion happens
                ' here.
                _LoginTime = value
            End Set
        End Property

        ''' <summary>
        ''' LogoutTime Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="LogoutTime", _
                 DataType:=GetType(Date), _
                 CoreDbType:="datetime", _
                 DbType:=DbType.DateTime, _
                 ColumnSize:=8, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=23, _
                 NumericScale:=3, _
                 AllowDbNull:=True, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime) _
                 )> _
        Public Overridable Property LogoutTime() As Nullable(Of System.DateTime)
            Get
                ' An empty result means no logout time has been set on this object.
                Return _LogoutTime
            End Get
            Set(ByVal value As Nullable(Of System.DateTime))
                ' Nothing checks that the value is later than LoginTime. A logout earlier than the
                ' login is stored without complaint.
                _LogoutTime = value
            End Set
        End Property

        ''' <summary>
        ''' IsOffline Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="IsOffline", _
                 DataType:=GetType(Boolean), _
                 CoreDbType:="bit", _
                 DbType:=DbType.Boolean, _
                 ColumnSize:=1, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=255, _
                 NumericScale:=255, _
                 AllowDbNull:=False, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=True, _
                 DefaultValue:=0, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlBoolean) _
                 )> _
        Public Overridable Property IsOffline() As Nullable(Of Boolean)
            Get
                ' Returns a three-state value: True, False, or no value. Code that treats no value
                ' as False must do so itself.
                Return _IsOffline
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                ' Assigning Nothing returns the property to its empty state rather than to the
                ' column default.
                _IsOffline = value
            End Set
        End Property

        ''' <summary>
        ''' OrgElementId Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="OrgElementId", _
                 DataType:=GetType(Integer), _
                 CoreDbType:="int", _
                 DbType:=DbType.Int32, _
                 ColumnSize:=4, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=10, _
                 NumericScale:=255, _
                 AllowDbNull:=True, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32) _
                 )> _
        Public Overridable Property OrgElementId() As Nullable(Of Integer)
            Get
                ' Nullable in both the property and the column, so an empty result is a valid
                ' stored state.
                Return _OrgElementId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Any integer is accepted; the metadata flags no foreign key for this column.
                _OrgElementId = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedBy Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="CreatedBy", _
                 DataType:=GetType(Integer), _
                 CoreDbType:="int", _
                 DbType:=DbType.Int32, _
                 ColumnSize:=4, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=10, _
                 NumericScale:=255, _
                 AllowDbNull:=True, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32) _
                 )> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                ' Returns whatever the caller or constructor supplied. The class never fills this
                ' field on its own.
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' No link to UserId is enforced, so CreatedBy may hold a different user than the
                ' record's subject.
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' CreatedOn Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="CreatedOn", _
                 DataType:=GetType(Date), _
                 CoreDbType:="datetime", _
                 DbType:=DbType.DateTime, _
                 ColumnSize:=8, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=23, _
                 NumericScale:=3, _
                 AllowDbNull:=True, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime) _
                 )> _
        Public Overridable Property CreatedOn() As Nullable(Of System.DateTime)
            Get
                ' The value is returned as stored, without defaulting to the current time.
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of System.DateTime))
                ' Later sets overwrite earlier ones. Nothing keeps the creation time fixed after
                ' the first assignment.
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifyBy Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="LastModifyBy", _
                 DataType:=GetType(Integer), _
                 CoreDbType:="int", _
                 DbType:=DbType.Int32, _
                 ColumnSize:=4, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=10, _
                 NumericScale:=255, _
                 AllowDbNull:=True, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32) _
                 )> _
        Public Overridable Property LastModifyBy() As Nullable(Of Integer)
            Get
                ' Empty unless assigned, even when other properties have changed since creation.
                Return _LastModifyBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Plain store, with no comparison against CreatedBy.
                _LastModifyBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastModifiedOn Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="LastModifiedOn", _
                 DataType:=GetType(Date), _
                 CoreDbType:="datetime", _
                 DbType:=DbType.DateTime, _
                 ColumnSize:=8, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=23, _
                 NumericScale:=3, _
                 AllowDbNull:=True, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime) _
                 )> _
        Public Overridable Property LastModifiedOn() As Nullable(Of System.DateTime)
            Get
                ' Not refreshed automatically when any other setter runs; callers must set it
                ' themselves to reflect a change.
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of System.DateTime))
                ' No ordering rule against CreatedOn; an earlier modification time is accepted.
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' LoginInfo Column Database Type (  )
        ''' </summary>
        <AdDbColumnInfoAttribute(ColumnName:="LoginInfo", _
                 DataType:=GetType(String), _
                 CoreDbType:="varchar", _
                 DbType:=DbType.String, _
                 ColumnSize:=4000, _
                 ColumnOrdinal:=0, _
                 ColumnDescription:="", _
                 NumericPrecision:=255, _
                 NumericScale:=255, _
                 AllowDbNull:=True, _
                 IsUnique:=False, _
                 IsKey:=False, _
                 IsReadOnly:=False, _
                 IsForeignKey:=False, _
                 FkColumnName:=Nothing, _
                 FkTableName:=Nothing, _
                 IsPrimaryKey:=False, _
                 IsIdentity:=False, _
                 IsAutoIncrement:=False, _
                 DataTypeName:=Nothing, _
                 HasDefaultValue:=False, _
                 DefaultValue:=Nothing, _
                 ProviderSpecificDataType:=GetType(SqlTypes.SqlString) _
                 )> _
        Public Overridable Property LoginInfo() As String
            Get
                ' Returns the stored text, which may be Nothing, empty, or longer than the
                ' 4000-character column size.
                Return _LoginInfo
            End Get
            Set(ByVal value As String)
                ' Last member of the class. Like every other setter, it stores the value directly,
                ' so any trimming or length handling belongs to the caller.
                _LoginInfo = value
            End Set
        End Property

#End Region

    End Class
End Namespace
