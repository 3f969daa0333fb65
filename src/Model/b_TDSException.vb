' Holds one row of a TDS exception table as a plain in-memory object built on AdEntity. Seven
' private fields back seven Overridable properties. Each property carries an
' AdDbColumnInfoAttribute that records its column's name, SQL type, size, nullability and key
' flags. A caller either fills every field at once through the parameterized constructor, or
' starts from the empty constructor and sets properties one by one. No member validates anything,
' so the limits written in the attributes hold only if the caller or the data layer keeps them.
Imports Pelravia.AdDataAccessComponent.Component
Imports Pelravia.AdDataAccessComponent.Interface



Namespace Model

    Public Class b_TDSException
        Inherits AdEntity


        ''' <summary>
        ''' Leaves every field at its default: the nullable Integer and DateTime fields have no
        ''' value and both strings are Nothing. NAME therefore stays Nothing until set, even though
        ''' its attribute disallows null.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Copies each argument into its field unchanged, with no checks. Passing Nothing for a
        ''' nullable argument yields a field with no value; for example, createdon = Nothing gives
        ''' CreatedOn.HasValue = False.
        ''' </summary>
        Public Sub New(ByVal tdsexceptionid As System.Nullable(Of Integer), ByVal name As String, ByVal description As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            _TDSExceptionId = tdsexceptionid
            _NAME = name
            _Description = description
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub


        ''' <summary>
        ''' Nullable, so the object can exist without an id, as after the empty constructor, even
        ''' though the attribute on TDSExceptionId marks the column as a non-null identity.
        ''' </summary>
        Private _TDSExceptionId As System.Nullable(Of Integer)
        Private _NAME As String
        Private _Description As String
        Private _CreatedBy As System.Nullable(Of Integer)
        Private _CreatedOn As System.Nullable(Of DateTime)
        Private _LastModifiedBy As System.Nullable(Of Integer)
        Private _LastModifiedOn As System.Nullable(Of DateTime)

        ''' <summary>
        ''' The attribute flags this column as primary key, identity, auto-increment and read-only,
        ''' yet the setter still accepts any value, including Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int", DataType:=GetType(Integer), DataTypeName:=Nothing, DbType:=DbType.Int32, DefaultValue:=Nothing, ColumnDescription:="", ColumnName:="TDSExceptionId", ColumnOrdinal:=0, ColumnSize:=4, HasDefaultValue:=False, IsAutoIncrement:=True, IsForeignKey:=False, IsIdentity:=True, IsKey:=False, IsPrimaryKey:=True, IsReadOnly:=True, IsUnique:=False, AllowDbNull:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
        Public Overridable Property TDSExceptionId() As System.Nullable(Of Integer)
            Get
                Return _TDSExceptionId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _TDSExceptionId = value
            End Set
        End Property
        ''' <summary>
        ''' The attribute describes a varchar of size 100 with AllowDbNull False. The setter does
        ''' not trim, check length or reject Nothing, so a 150-character name is stored here as
        ''' given.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="varchar", DataType:=GetType(String), DataTypeName:=Nothing, DbType:=DbType.String, DefaultValue:=Nothing, ColumnDescription:="", ColumnName:="NAME", ColumnOrdinal:=0, ColumnSize:=100, HasDefaultValue:=False, IsAutoIncrement:=False, IsForeignKey:=False, IsIdentity:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, AllowDbNull:=False, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255)> _
        Public Overridable Property NAME() As String
            Get
                Return _NAME
            End Get
            Set(ByVal value As String)
                _NAME = value
            End Set
        End Property
        ''' <summary>
        ''' Unlike NAME, this varchar of size 500 allows null, so Nothing here agrees with the
        ''' column rule.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="varchar", DataType:=GetType(String), DataTypeName:=Nothing, DbType:=DbType.String, DefaultValue:=Nothing, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=500, HasDefaultValue:=False, IsAutoIncrement:=False, IsForeignKey:=False, IsIdentity:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255)> _
        Public Overridable Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property
        ''' <summary>
        ''' CreatedBy and LastModifiedBy are nullable int columns. Nothing here ties them to other
        ''' tables: both attributes set IsForeignKey False and leave FkTableName Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int", DataType:=GetType(Integer), DataTypeName:=Nothing, DbType:=DbType.Int32, DefaultValue:=Nothing, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, HasDefaultValue:=False, IsAutoIncrement:=False, IsForeignKey:=False, IsIdentity:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property
        ''' <summary>
        ''' CreatedOn and LastModifiedOn are never filled automatically; the getters return whatever
        ''' was last set, and HasDefaultValue False records no column default either.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="datetime", DataType:=GetType(DateTime), DataTypeName:=Nothing, DbType:=DbType.DateTime, DefaultValue:=Nothing, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, HasDefaultValue:=False, IsAutoIncrement:=False, IsForeignKey:=False, IsIdentity:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3)> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property
        <AdDbColumnInfoAttribute(CoreDbType:="int", DataType:=GetType(Integer), DataTypeName:=Nothing, DbType:=DbType.Int32, DefaultValue:=Nothing, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, HasDefaultValue:=False, IsAutoIncrement:=False, IsForeignKey:=False, IsIdentity:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255)> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property
        ''' <summary>
        ''' Setting this property does not touch LastModifiedBy or any other field, so each audit
        ''' value must be set on its own.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="datetime", DataType:=GetType(DateTime), DataTypeName:=Nothing, DbType:=DbType.DateTime, DefaultValue:=Nothing, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, HasDefaultValue:=False, IsAutoIncrement:=False, IsForeignKey:=False, IsIdentity:=False, IsKey:=False, IsPrimaryKey:=False, IsReadOnly:=False, IsUnique:=False, AllowDbNull:=True, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3)> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
