' Holds the values of one record as nine nullable fields. Each field is exposed through an
' Overridable property whose AdDbColumnInfo attribute records the matching column's name, DbType,
' size, nullability and key flags. Values enter through the nine-argument constructor or the
' setters and leave through the getters. No member reads another, so properties can be set in any
' order. No setter validates or converts its value, so the attribute metadata describes each
' column but this class does not enforce it.
Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports System.Security.Cryptography
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace Model

    ''' <summary>
    ''' Every property is Overridable, so a derived class can intercept reads or writes of any
    ''' column; the class itself stores values and has no other behavior.
    ''' </summary>
    Public Class h_DiscipActionHistory

        ''' <summary>
        ''' Backing fields use Nullable(Of T) so that an object can exist with no value at all for a
        ''' column, including the key.
        ''' </summary>
        Private _DiscipActionHistoryId As Nullable(Of Int32)
        Private _EmployeeId As Nullable(Of Int32)
        Private _DiscpActDate As Nullable(Of DateTime)
        Private _DiscpActionId As Nullable(Of Int32)
        ''' <summary>
        ''' Remarks is a plain String, so Nothing already stands for no value without needing
        ''' Nullable.
        ''' </summary>
        Private _Remarks As String
        Private _CreatedBy As Nullable(Of Int32)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Int32)
        Private _LastModifiedOn As Nullable(Of DateTime)


        ''' <summary>
        ''' Leaves all nine fields at Nothing; callers fill them later through the properties.
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        ''' Copies each argument into its field with no checks. Passing Nothing for any argument,
        ''' including the identity key, is accepted and stored as given.
        ''' </summary>
        Public Sub New(ByVal discipactionhistoryid As Nullable(Of Int32), ByVal employeeid As Nullable(Of Int32), ByVal discpactdate As Nullable(Of DateTime), ByVal discpactionid As Nullable(Of Int32), ByVal remarks As String, ByVal createdby As Nullable(Of Int32), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Int32), ByVal lastmodifiedon As Nullable(Of DateTime))
            _DiscipActionHistoryId = discipactionhistoryid
            _EmployeeId = employeeid
            _DiscpActDate = discpactdate
            _DiscpActionId = discpactionid
            _Remarks = remarks
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub

        ''' <summary>
        ''' The attribute marks this column as primary key, identity, auto-increment and read-only,
        ''' with AllowDbNull False. The property is still Nullable and its setter is public, so the
        ''' object can hold Nothing or any assigned value here.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DiscipActionHistoryId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DiscipActionHistoryId() As Nullable(Of Int32)
            Get
                Return _DiscipActionHistoryId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _DiscipActionHistoryId = value
            End Set
        End Property


        ''' <summary>
        ''' IsForeignKey with FkTableName h_Employee and FkColumnName EmployeeId records that this
        ''' value refers to the EmployeeId column of h_Employee; the setter does not check that such
        ''' a row exists.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property EmployeeId() As Nullable(Of Int32)
            Get
                Return _EmployeeId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _EmployeeId = value
            End Set
        End Property


        ''' <summary>
        ''' DateTime columns carry ColumnSize 8, precision 23 and scale 3, matching the SQL Server
        ''' datetime type named in CoreDbType, which keeps three fractional-second digits. The
        ''' DateTime held here is not rounded to that scale.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="DiscpActDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property DiscpActDate() As Nullable(Of DateTime)
            Get
                Return _DiscpActDate
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _DiscpActDate = value
            End Set
        End Property


        ''' <summary>
        ''' Int32 columns use ColumnSize 4, the byte width of Int32, and NumericPrecision 10, the
        ''' digit count of Int32.MaxValue 2147483647. AllowDbNull is False, but the setter still
        ''' accepts Nothing.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="DiscpActionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property DiscpActionId() As Nullable(Of Int32)
            Get
                Return _DiscpActionId
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _DiscpActionId = value
            End Set
        End Property


        ''' <summary>
        ''' Remarks maps to a varchar column of ColumnSize 255 that allows nulls. The setter keeps
        ''' whatever string it receives, so a 300-character value stays 300 characters in this
        ''' object.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Remarks() As String
            Get
                Return _Remarks
            End Get
            Set(ByVal value As String)
                _Remarks = value
            End Set
        End Property


        ''' <summary>
        ''' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn all allow nulls in their
        ''' attributes. The class never sets them itself, so they stay Nothing unless a caller
        ''' assigns them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Int32)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _CreatedBy = value
            End Set
        End Property


        ''' <summary>
        ''' HasDefaultValue is True for this column only, but the getter applies no default. A new
        ''' object made with the empty constructor returns Nothing here until the setter or the
        ''' other constructor supplies a value.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property


        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([Int32]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Int32)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Int32))
                _LastModifiedBy = value
            End Set
        End Property


        ''' <summary>
        ''' Like the other audit fields, this value is not updated when other properties change,
        ''' because each setter stores only its own field.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([DateTime]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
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
