' Holds one bank-list row in memory as eight settable properties, one per column, with no logic
' beyond storing and returning values. Each property carries an AdDbColumnInfoAttribute that
' records the column's name, DbType, size, nullability and key flags next to the value it
' describes. An object is filled either through the eight-argument constructor in column order or
' by setting properties one at a time after the empty constructor. Nothing here checks the values
' against the attribute metadata, so keeping them consistent is up to the code that builds and
' saves these objects.
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports Pelravia.Framework
Imports Pelravia.DataCore.CoreHelper
Imports Pelravia.Bank.Model.MetaData
Imports TssiPracticesEnterpriseLibraryCore.DataCore.Abstractions

Namespace Model
	''' <summary>
	''' Represents a b_BankList object.
	''' </summary>
	Public Class b_BankList


#Region "Private Storage"
        ''' <summary>
        ''' Backing fields for the properties below; the value types are Nullable so Nothing can
        ''' mark a column that has not been filled, and the two strings use Nothing the same way.
        ''' </summary>
        Private _BankListId As Nullable(Of Integer)
		Private _BankCode As String
		Private _BankName As String
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of DateTime)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' FateDays is nullable here although its attribute marks the column as not allowing nulls,
        ''' with a default of 0, so Nothing in this field means not yet set rather than a stored
        ''' value.
        ''' </summary>
        Private _FateDays As Nullable(Of Integer)
#End Region ' Private Storage

#Region "Constructors"
		''' <summary>
		''' Leaves every field at Nothing, including BankListId and FateDays, so callers that need a
		''' complete row must set each property afterwards.
		''' </summary>
		Public Sub New()
			'default constructor
		End Sub

        ''' <summary>
        ''' Arguments are positional and follow the field order exactly, so swapping two Integer
        ''' arguments such as createdby and lastmodifiedby compiles without complaint and stores
        ''' each value in the other's field.
        ''' </summary>
        Public Sub New(ByVal banklistid As Nullable(Of Integer), ByVal bankcode As String, ByVal bankname As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime), ByVal fatedays As Nullable(Of Integer))
            ' Each argument is stored as given, with no null, length or range check; for example,
            ' a bankcode of 25 characters is kept whole even though the column attribute gives a
            ' size of 20.
            _BankListId = banklistid
            _BankCode = bankcode
            _BankName = bankname
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
            _FateDays = fatedays
        End Sub

#End Region ' Constructors

#Region "Public Properties"

        ''' <summary>
        ''' Gets or sets the banklistid.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="BankListId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property BankListId() As Nullable(Of Integer)
            Get
                ' Getters return the stored field directly, and every property is Overridable, so
                ' a subclass can replace this plain storage with its own behaviour.
                Return _BankListId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' The attribute marks this column as identity, auto-increment, primary key and
                ' read-only, but the setter accepts any value, including Nothing.
                _BankListId = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the bankcode.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BankCode", ColumnOrdinal:=0, ColumnSize:=20, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>
        Public Overridable Property BankCode() As String
            Get
                Return _BankCode
            End Get
            Set(ByVal value As String)
                ' Stored without trimming or a length check, while the attribute describes a
                ' non-null varchar column of size 20.
                _BankCode = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the bankname.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BankName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")>
        Public Overridable Property BankName() As String
            Get
                Return _BankName
            End Get
            Set(ByVal value As String)
                ' Follows the same pattern as BankCode with a column size of 100; an empty string
                ' and Nothing are kept as distinct values.
                _BankName = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the createdby.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' CreatedBy, CreatedOn, LastModifiedBy and LastModifiedOn are the only columns
                ' whose attributes allow database nulls, so Nothing here matches a permitted
                ' column value.
                _CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the createdon.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                ' The attribute maps this property to a datetime column of scale 3 typed as
                ' SqlDateTime, while the field keeps the full DateTime value, including any ticks
                ' finer than that scale.
                _CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the lastmodifiedby.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Nothing updates the audit fields automatically when other properties change;
                ' LastModifiedBy and LastModifiedOn hold whatever value was last assigned, so
                ' keeping them current is the caller's job.
                _LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the lastmodifiedon.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")>
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the fatedays.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="FateDays", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")>
        Public Overridable Property FateDays() As Nullable(Of Integer)
            Get
                Return _FateDays
            End Get
            Set(ByVal value As Nullable(Of Integer))
                ' Nothing is accepted here even though the column disallows nulls; the attribute's
                ' DefaultValue of 0 is metadata only and this setter never applies it.
                _FateDays = value
            End Set
        End Property

#End Region ' Properties

    End Class ' End Class
End Namespace ' End Namespace
