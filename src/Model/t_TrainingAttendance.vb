' Holds one attendance record for a training nomination as a plain in-memory object, with no
' validation or behaviour of its own. Each nullable backing field pairs with an Overridable
' property whose AdDbColumnInfoAttribute describes the matching database column: its type, size,
' nullability, key, identity and foreign-key details. Code that reads these attributes can map
' columns to properties without hard-coding them. Objects are built either empty, with properties
' set one by one, or in one call through the full constructor.
Option Explicit On
Imports System
Namespace Model
Public Class t_TrainingAttendance                                                                                                                  
	#Region " Simple-Properties "	
    
    ''' <summary>
    ''' Integer? lets an instance exist before the identity value is known; it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private _TrainingAttendanceId As Integer?
    ''' <summary>
    ''' The attribute marks this column as primary key, identity and read-only. The setter below
    ''' still accepts any value, so this class itself does not enforce that flag.
    ''' </summary>
    <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TrainingAttendanceId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property TrainingAttendanceId() As Integer?
        Get
            Return _TrainingAttendanceId
        End Get
        Set(ByVal value As Integer?)
            _TrainingAttendanceId = value
        End Set
    End Property

    
    Private _TrainingNominationId As Integer?
    ''' <summary>
    ''' This is a foreign key to TrainingNominationId in t_TrainingNomination, and AllowDbNull is
    ''' False. The property type still allows Nothing, and nothing in this class checks either rule.
    ''' </summary>
    <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="TrainingNominationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="TrainingNominationId", FkTableName:="t_TrainingNomination", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property TrainingNominationId() As Integer?
        Get
            Return _TrainingNominationId
        End Get
        Set(ByVal value As Integer?)
            _TrainingNominationId = value
        End Set
    End Property

    
    Private _AttendanceDate As DateTime?
    ''' <summary>
    ''' NumericPrecision 23 and NumericScale 3 describe the SQL Server datetime type. The column is
    ''' declared not null, while the property can hold Nothing.
    ''' </summary>
    <AdDbColumnInfoAttribute(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="AttendanceDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
    Public Overridable Property AttendanceDate() As DateTime?
        Get
            Return _AttendanceDate
        End Get
        Set(ByVal value As DateTime?)
            _AttendanceDate = value
        End Set
    End Property

    
    ''' <summary>
    ''' Boolean? gives three states in memory (True, False and Nothing), whereas the bit column is
    ''' declared not null.
    ''' </summary>
    Private _IsPresent As Boolean?
    <AdDbColumnInfoAttribute(CoreDbType:="bit", DbType:=DbType.Boolean, ColumnDescription:="", ColumnName:="IsPresent", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean))> _
    Public Overridable Property IsPresent() As Boolean?
        Get
            Return _IsPresent
        End Get
        Set(ByVal value As Boolean?)
            _IsPresent = value
        End Set
    End Property

    
    Private _Remarks As [String]
    ''' <summary>
    ''' The column is a nullable varchar of size 255. No length check happens here, so a
    ''' 300-character string is held unchanged until whatever code writes it meets the column limit.
    ''' </summary>
    <AdDbColumnInfoAttribute(CoreDbType:="varchar", DbType:=DbType.[String], ColumnDescription:="", ColumnName:="Remarks", ColumnOrdinal:=0, ColumnSize:=255, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType([String]), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString))> _
    Public Overridable Property Remarks() As [String]
        Get
            Return _Remarks
        End Get
        Set(ByVal value As [String])
            _Remarks = value
        End Set
    End Property

    
    Private _CreatedBy As Integer?
    ''' <summary>
    ''' CreatedBy is an audit column stored as a plain int, with no foreign-key information in its
    ''' attribute.
    ''' </summary>
    <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property CreatedBy() As Integer?
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As Integer?)
            _CreatedBy = value
        End Set
    End Property

    
    Private _CreatedOn As DateTime?
    ''' <summary>
    ''' The attribute reports that the column has a default. This class never applies it, so
    ''' CreatedOn stays Nothing unless a caller or loader sets it.
    ''' </summary>
    <AdDbColumnInfoAttribute(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
    Public Overridable Property CreatedOn() As DateTime?
        Get
            Return _CreatedOn
        End Get
        Set(ByVal value As DateTime?)
            _CreatedOn = value
        End Set
    End Property

    
    Private _LastModifiedBy As Integer?
    ''' <summary>
    ''' LastModifiedBy and LastModifiedOn are both nullable. They can therefore stay Nothing for a
    ''' record that has never been changed.
    ''' </summary>
    <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32))> _
    Public Overridable Property LastModifiedBy() As Integer?
        Get
            Return _LastModifiedBy
        End Get
        Set(ByVal value As Integer?)
            _LastModifiedBy = value
        End Set
    End Property

    
    Private _LastModifiedOn As DateTime?
    <AdDbColumnInfoAttribute(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime))> _
    Public Overridable Property LastModifiedOn() As DateTime?
        Get
            Return _LastModifiedOn
        End Get
        Set(ByVal value As DateTime?)
            _LastModifiedOn = value
        End Set
    End Property

	#End Region
	#Region " Complex-Properties "
	
	#End Region
#Region " Constructors "
    ''' <summary>
    ''' The fields keep their defaults, so every property reads Nothing until it is assigned.
    ''' </summary>
    Sub New()
      
    End Sub


    ''' <summary>
    ''' Parameters follow the property order. Five of them are Integer? or DateTime?, so passing
    ''' them in the wrong order still compiles. For example, swapping trainingattendanceid and
    ''' trainingnominationid silently stores the nomination id as the key.
    ''' </summary>
    Sub New(ByVal trainingattendanceid As Integer?, ByVal trainingnominationid As Integer?, ByVal attendancedate As DateTime?, ByVal ispresent As Boolean?, ByVal remarks As [String], ByVal createdby As Integer?, ByVal createdon As DateTime?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As DateTime?)
        ' The constructor assigns backing fields directly rather than going through the
        ' properties. Any override of an Overridable setter in a derived class therefore does not
        ' run during construction.
        _TrainingAttendanceId = trainingattendanceid
        _TrainingNominationId = trainingnominationid
        _AttendanceDate = attendancedate
        _IsPresent = ispresent
        ' The remarks reference is stored as given, and a null string is kept as Nothing.
        _Remarks = remarks
        _CreatedBy = createdby
        ' Passing Nothing for createdon leaves the field empty. The column default in the
        ' attribute is not applied here.
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub


#End Region
End Class
End Namespace
