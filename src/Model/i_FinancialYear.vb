Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace Model
	''' <summary>
	''' Represents the i_FinancialYear Entity.
	''' </summary>
	Public Class i_FinancialYear 
		#Region"Constructors"
		''' <summary>
		''' Initialize a new instance of <see cref="i_FinancialYear"/> class.
		''' </summary>
		Public Sub New()
		End Sub
		''' <summary>
		''' Initialize a new instance of <see cref="i_FinancialYear"/> class 
		''' using the column values of the related table as parameters.
		''' </summary>
		Public Sub New(ByVal financialyearid As System.Nullable(Of Integer), ByVal startdate As System.Nullable(Of DateTime), ByVal enddate As System.Nullable(Of DateTime), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' Fields are assigned directly instead of through the Overridable properties, so a
            ' subclass's override of a setter does not run during construction. Any argument
            ' passed as Nothing is kept as Nothing.
            Me._FinancialYearId = financialyearid
            Me._StartDate = startdate
            Me._EndDate = enddate
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
		End Sub
		#End Region

		#Region"Public Properties"
        ''' <summary>
        ''' Provide information for FinancialYearId field.
        ''' </summary>
        Private _FinancialYearId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Gets or sets the  value of the FinancialYearId column as System.Nullable(Of Integer).
        ''' </summary>
        ''' <remarks>
        ''' <b>Description :</b></remarks>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="FinancialYearId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property FinancialYearId() As System.Nullable(Of Integer)
            Get
                ' The column is an identity with auto-increment, so the number comes from the
                ' database. While the record has not been stored, this property holds only what a
                ' caller set, which may be Nothing.
                Return _FinancialYearId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' The setter stores any value, including Nothing, even though the column attribute
                ' marks this key as non-nullable and read-only. Nothing here enforces those flags.
                _FinancialYearId = value
            End Set
        End Property

        ''' <summary>
        ''' Provide information for StartDate field.
        ''' </summary>
        Private _StartDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Gets or sets the  value of the StartDate column as System.Nullable(Of DateTime).
        ''' </summary>
        ''' <remarks>
        ''' <b>Description :</b></remarks>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="StartDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property StartDate() As System.Nullable(Of DateTime)
            Get
                ' The column maps to SqlDateTime, which covers a narrower range than DateTime.
                ' DateTime.MinValue, for example, falls outside it.
                Return _StartDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                ' The column does not allow nulls, but this setter still accepts Nothing. SQL
                ' datetime keeps about 1/300 of a second, so a time written as 12:00:00.001 reads
                ' back as 12:00:00.000.
                _StartDate = value
            End Set
        End Property

        ''' <summary>
        ''' Provide information for EndDate field.
        ''' </summary>
        Private _EndDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Gets or sets the  value of the EndDate column as System.Nullable(Of DateTime).
        ''' </summary>
        ''' <remarks>
        ''' <b>Description :</b></remarks>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="EndDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property EndDate() As System.Nullable(Of DateTime)
            Get
                Return _EndDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                ' The value is stored as given and is not compared with StartDate. Like StartDate,
                ' the column disallows nulls while the property accepts Nothing.
                _EndDate = value
            End Set
        End Property

        ''' <summary>
        ''' Provide information for CreatedBy field.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' Gets or sets the  value of the CreatedBy column as System.Nullable(Of Integer).
        ''' </summary>
        ''' <remarks>
        ''' <b>Description :</b></remarks>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' The column allows nulls, so Nothing is a valid value to store here.
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Provide information for CreatedOn field.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Gets or sets the  value of the CreatedOn column as System.Nullable(Of DateTime).
        ''' </summary>
        ''' <remarks>
        ''' <b>Description :</b></remarks>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                ' The attribute marks this column as having a database default. The property
                ' itself gets no default and stays Nothing until it is set or loaded.
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                ' The value is stored unchanged, with the same datetime precision and range limits
                ' as StartDate.
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Provide information for LastModifiedBy field.
        ''' </summary>
        Private _LastModifiedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' Gets or sets the  value of the LastModifiedBy column as System.Nullable(Of Integer).
        ''' </summary>
        ''' <remarks>
        ''' <b>Description :</b></remarks>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' The column allows nulls, so Nothing is a valid value to store here.
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Provide information for LastModifiedOn field.
        ''' </summary>
        Private _LastModifiedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Gets or sets the  value of the LastModifiedOn column as System.Nullable(Of DateTime).
        ''' </summary>
        ''' <remarks>
        ''' <b>Description :</b></remarks>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                ' The column allows nulls, so Nothing is valid. The same datetime rounding as
                ' StartDate applies when it is stored.
                _LastModifiedOn = value
            End Set
        End Property

		#End Region

	End Class

End Namespace
