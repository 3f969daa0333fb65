' Holds one row of an NPA parameter table as a plain object whose properties mirror database
' columns. Each property carries an AdDbColumnInfoAttribute that records the column's name,
' database type, size, nullability and key flags. Instances are built either empty through the
' parameterless constructor and then filled property by property, or all at once through the
' nine-argument constructor. Every value-type property is Nullable, so it can stay unset, even for
' columns the attribute marks as not allowing nulls.
Option Strict On
Imports System
Imports System.ComponentModel

Namespace Model
Public Class b_NPAParameters

    ''' <summary>
    ''' Leaves every property as Nothing, so callers must assign ParameterName, ParameterCaption,
    ''' IsActive and IsCCEMINONEMIFlag themselves, since those are the columns the attributes mark
    ''' as not allowing nulls.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Writes the auto-property backing fields directly rather than going through the properties,
    ''' so an overriding setter in a derived class is not called here. Arguments pass through
    ''' unchanged, with no check of string lengths or missing values.
    ''' </summary>
    Public Sub New(ByVal npaparameterid As Nullable(Of Integer), ByVal parametername As String, ByVal parametercaption As String, ByVal isactive As Nullable(Of Boolean), ByVal iscceminonemiflag As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
        _NPAParameterId = npaparameterid
        _ParameterName = parametername
        _ParameterCaption = parametercaption
        _IsActive = isactive
        _IsCCEMINONEMIFlag = iscceminonemiflag
        _CreatedBy = createdby
        _CreatedOn = createdon
        _LastModifiedBy = lastmodifiedby
        _LastModifiedOn = lastmodifiedon
    End Sub

    ''' <summary>
    ''' The attribute marks this as an identity, auto-incrementing, read-only primary key. The
    ''' Nullable type lets a new object carry no id, as the parameterless constructor leaves it,
    ''' even though the column itself is recorded as non-null.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="NPAParameterId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property NPAParameterId As Nullable(Of Integer)


    ''' <summary>
    ''' The attribute records a non-null varchar column of at most 100 characters. The property
    ''' itself accepts any string, including Nothing or longer text, without checking.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ParameterName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ParameterName As String


    ''' <summary>
    ''' Same rules as ParameterName, but the column size is 200 characters.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="ParameterCaption", ColumnOrdinal:=0, ColumnSize:=200, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
    Public Overridable Property ParameterCaption As String


    ''' <summary>
    ''' Maps to a non-null bit column. Nothing here means no value has been assigned, which is
    ''' distinct from False.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsActive", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit")> _
    Public Overridable Property IsActive As Nullable(Of Boolean)


    ''' <summary>
    ''' Despite the Is prefix, the attribute records a non-null int column rather than a bit. Any
    ''' Integer value therefore fits, not only 0 or 1.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="IsCCEMINONEMIFlag", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property IsCCEMINONEMIFlag As Nullable(Of Integer)


    ''' <summary>
    ''' This and the three audit columns below it are the only columns the attributes mark as
    ''' allowing nulls.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property CreatedBy As Nullable(Of Integer)


    ''' <summary>
    ''' The attribute records precision 23 and scale 3 for this datetime column, meaning three
    ''' fractional-second digits.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property CreatedOn As Nullable(Of DateTime)


    ''' <summary>
    ''' A nullable int like CreatedBy. Nothing in this class updates it when other properties
    ''' change.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
    Public Overridable Property LastModifiedBy As Nullable(Of Integer)


    ''' <summary>
    ''' Has the same datetime metadata as CreatedOn and, like LastModifiedBy, is left for the caller
    ''' to fill.
    ''' </summary>
    <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
    Public Overridable Property LastModifiedOn As Nullable(Of DateTime)

End Class
End Namespace
