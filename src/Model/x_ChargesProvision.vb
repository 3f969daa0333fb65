' Holds one charges-provision record as a mutable in-memory entity whose fields mirror database
' columns one to one. Each property pairs a nullable backing field with an AdDbColumnInfoAttribute
' that records that column's name, SQL type, size, nullability, key and foreign-key links. Data
' comes in either through the full constructor or through the property setters, and goes out
' through the getters. No member checks, converts or relates values to each other, so column
' limits such as size, range and required-ness are only declared in the attributes, not enforced
' here.
Imports System.Data.SqlTypes

Imports Pelravia.Bank.Common
Imports Pelravia.Bank.Provider

Namespace Model

    ''' <summary>
    ''' Every field is Nullable or a String, so Nothing can stand for a column that has not been set
    ''' or was read as NULL, as opposed to a real zero, False or empty value.
    ''' </summary>
    Public Class x_ChargesProvision
        Inherits AdEntity

#Region "constants"
#End Region

#Region "Member Variables"
        ''' <summary>
        ''' Stays Nothing on an entity built with the parameterless constructor, because the
        ''' attribute below marks the column as an identity that the database assigns.
        ''' </summary>
        Private _ChargesProvisionId As Nullable(Of Int32)
        Private _ServiceId As Nullable(Of Int32)
        Private _AccountId As Nullable(Of Int32)
        ''' <summary>
        ''' Both amounts are declared against money columns (see the attributes below), so Decimal
        ''' values with more than four decimal places or beyond that type's range do not fit the
        ''' column as declared.
        ''' </summary>
        Private _ChargeAmount As Nullable(Of Decimal)
        Private _ServiceTax As Nullable(Of Decimal)
        Private _IsPosted As Nullable(Of Boolean)
        ''' <summary>
        ''' Together these bound a period, but nothing here requires FromDate to be on or before
        ''' ToDate, or either to be set when the other is.
        ''' </summary>
        Private _FromDate As Nullable(Of DateTime)
        Private _ToDate As Nullable(Of DateTime)
        ''' <summary>
        ''' Four generic string slots whose meaning is not given anywhere in this class; each setter
        ''' stores whatever it receives, including Nothing or over-long text.
        ''' </summary>
        Private _Param1 As String
        Private _Param2 As String
        Private _Param3 As String
        Private _Param4 As String
        Private _Isconsider As Nullable(Of Boolean)
        Private _Remark As String
        ''' <summary>
        ''' Audit fields are plain data: no member here stamps the current user or time, so any
        ''' caller that creates or edits a record must fill them itself.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifyBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)
#End Region   ' end of member variables

        ''' <summary>
        ''' Leaves every field at Nothing, including the flags whose columns declare a default of 0,
        ''' so an unset IsPosted reads as Nothing, not False.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub 'New

        ''' <summary>
        ''' Arguments are taken positionally in column order. Several neighbours share a type (the
        ''' three leading Int32 ids, the four Param strings, the audit Int32 and DateTime pairs), so
        ''' swapping two of them compiles without error and silently stores values in the wrong
        ''' columns.
        ''' </summary>
        Public Sub New(ByVal chargesprovisionid As Nullable(Of Int32), ByVal serviceid As Nullable(Of Int32), ByVal accountid As Nullable(Of Int32), ByVal chargeamount As Nullable(Of Decimal), ByVal servicetax As Nullable(Of Decimal), ByVal isposted As Nullable(Of Boolean), ByVal fromdate As Nullable(Of DateTime), ByVal todate As Nullable(Of DateTime), ByVal param1 As String, ByVal param2 As String, ByVal param3 As String, ByVal param4 As String, ByVal isconsider As Nullable(Of Boolean), ByVal remark As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            ' Chains to the parameterless constructor so the base initialisation in MyBase.New
            ' runs exactly once before any field is assigned.
            Me.New()
            ' Straight copies with no validation; a Nothing argument leaves that field unset
            ' exactly as the parameterless constructor would.
            _ChargesProvisionId = chargesprovisionid
            _ServiceId = serviceid
            _AccountId = accountid
            _ChargeAmount = chargeamount
            _ServiceTax = servicetax
            _IsPosted = isposted
            _FromDate = fromdate
            _ToDate = todate
            _Param1 = param1
            _Param2 = param2
            _Param3 = param3
            _Param4 = param4
            _Isconsider = isconsider
            _Remark = remark
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
        End Sub 'New

#Region "Methods"
#End Region

#Region "Properties"
        ''' <summary>
        ''' Declared as identity, auto-increment, primary key, read-only and not nullable, yet the
        ''' property is Nullable and writable, so Nothing is how a not-yet-stored entity differs
        ''' from one whose key has been read back.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ChargesProvisionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ChargesProvisionId() As Nullable(Of Int32)
            Get
                Return _ChargesProvisionId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                ' The setter accepts any value, so nothing stops code from overwriting the key
                ' even though the attribute marks the column read-only.
                _ChargesProvisionId = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a foreign key to ServiceId in g_ServiceMaster, but nullable; no member here
        ''' checks that the referenced service exists.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="ServiceId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="ServiceId", FkTableName:="g_ServiceMaster", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property ServiceId() As Nullable(Of Int32)
            Get
                Return _ServiceId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _ServiceId = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as a foreign key to AccountId in b_Account and nullable, so a provision may
        ''' carry no account at all.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountId", FkTableName:="b_Account", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Int32)
            Get
                Return _AccountId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _AccountId = value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to a SQL money column through SqlMoney, which keeps exactly four decimal places;
        ''' for example 12.34567 set here would not survive as-is in that column.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ChargeAmount", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property ChargeAmount() As Nullable(Of Decimal)
            Get
                Return _ChargeAmount
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _ChargeAmount = value
            End Set
        End Property

        ''' <summary>
        ''' Shares ChargeAmount's money mapping. No member computes it from ChargeAmount or keeps
        ''' the two consistent, so each is set independently.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Decimal, ColumnDescription:="", ColumnName:="ServiceTax", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), CoreDbType:="money")> _
        Public Overridable Property ServiceTax() As Nullable(Of Decimal)
            Get
                Return _ServiceTax
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                _ServiceTax = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute records a column default of 0, but that default lives only in the
        ''' metadata: the field stays Nothing until something assigns it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsPosted", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property IsPosted() As Nullable(Of Boolean)
            Get
                Return _IsPosted
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _IsPosted = value
            End Set
        End Property

        ''' <summary>
        ''' Mapped to SQL datetime, whose range starts in the year 1753 and whose precision is about
        ''' 3 milliseconds. A DateTime such as DateTime.MinValue fits this property but is outside
        ''' what that column type can hold.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="FromDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property FromDate() As Nullable(Of DateTime)
            Get
                Return _FromDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _FromDate = value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime mapping and limits as FromDate; whether the end of the period is inclusive
        ''' is not expressed in this class.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="ToDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property ToDate() As Nullable(Of DateTime)
            Get
                Return _ToDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _ToDate = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike Param2 to Param4 and Remark, this column is declared as varchar rather than
        ''' nvarchar, so characters outside the column's code page may not be stored as typed, and
        ''' the 100-character size is not checked here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Param1", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Param1() As String
            Get
                Return _Param1
            End Get
            Set(ByVal value As String)
                _Param1 = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as nvarchar with size 100; longer strings are accepted by the setter unchanged.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Param2", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
        Public Overridable Property Param2() As String
            Get
                Return _Param2
            End Get
            Set(ByVal value As String)
                _Param2 = value
            End Set
        End Property

        ''' <summary>
        ''' Same nvarchar, size 100 declaration as Param2.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Param3", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
        Public Overridable Property Param3() As String
            Get
                Return _Param3
            End Get
            Set(ByVal value As String)
                _Param3 = value
            End Set
        End Property

        ''' <summary>
        ''' Same nvarchar, size 100 declaration as Param2 and Param3.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Param4", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
        Public Overridable Property Param4() As String
            Get
                Return _Param4
            End Get
            Set(ByVal value As String)
                _Param4 = value
            End Set
        End Property

        ''' <summary>
        ''' Like IsPosted, carries a declared column default of 0 that the entity does not apply
        ''' itself; Nothing, True and False are three distinct states here.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="Isconsider", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Boolean), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
        Public Overridable Property Isconsider() As Nullable(Of Boolean)
            Get
                Return _Isconsider
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                _Isconsider = value
            End Set
        End Property

        ''' <summary>
        ''' The only text column declared with size 500; the setter stores any length, including
        ''' Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Remark", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="nvarchar")> _
        Public Overridable Property Remark() As String
            Get
                Return _Remark
            End Get
            Set(ByVal value As String)
                _Remark = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable Int32 with no foreign-key declaration, so what identifies the creator is not
        ''' tied to any table in this metadata.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Same datetime mapping and range limits as FromDate; nothing here sets it automatically
        ''' when the record is created.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Mirrors CreatedBy in type and declaration; it is the caller's job to update it on each
        ''' change, as no setter touches it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As Nullable(Of Int32)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LastModifyBy = value
            End Set
        End Property

        ''' <summary>
        ''' Mirrors CreatedOn; because no other setter updates this timestamp, changing a property
        ''' leaves LastModifiedOn at its previous value until it is set explicitly.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

#End Region


    End Class

End Namespace
