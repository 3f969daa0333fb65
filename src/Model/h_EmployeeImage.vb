' Holds one employee image record: a key, the owning employee's id, the raw image bytes, and who
' created and last changed it and when. Each value lives in a private field and is reached only
' through an Overridable property that reads or writes that field with no checks or conversions.
' Every property carries an AdDbColumnInfo attribute giving its column name, database type, size,
' nullability and key or foreign-key details. Either build an empty instance and set properties,
' or pass all seven values to the full constructor; no call order is required.
Imports System
Imports AdDataAccessComponent

Namespace Model
    Public Class h_EmployeeImage
        ''' <summary>
        ''' Nullable integers and dates let an unset value stay Nothing rather than defaulting to
        ''' zero or the minimum date, which also fits the columns whose attributes allow nulls.
        ''' </summary>
        Private _EmployeeImageId As Nullable(Of Integer)
        Private _EmployeeId As Nullable(Of Integer)
        ''' <summary>
        ''' Holds the array reference itself, so the constructor, getter and setter all share one
        ''' buffer with callers; changing the array elsewhere changes this record's image as well.
        ''' </summary>
        Private _ImageFile As Byte()
        Private _CreatedBy As Nullable(Of Integer)
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)

        ''' <summary>
        ''' Leaves every field Nothing, to be filled through the properties afterwards.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Arguments follow the field declaration order, with lastmodifiedon before lastmodifiedby,
        ''' so callers passing values by position must keep that order to avoid swapping a date into
        ''' the wrong slot.
        ''' </summary>
        Public Sub New(ByVal employeeimageid As Nullable(Of Integer), ByVal employeeid As Nullable(Of Integer), ByVal imagefile As Byte(), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer))
            Me._EmployeeImageId = employeeimageid
            Me._EmployeeId = employeeid
            Me._ImageFile = imagefile
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedOn = lastmodifiedon
            Me._LastModifiedBy = lastmodifiedby

        End Sub


        ''' <summary>
        ''' The attribute describes this column as the identity, auto-increment, read-only primary
        ''' key, while the setter still stores any value given, including Nothing; the class itself
        ''' adds no guard.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeImageId", ColumnOrdinal:=0, ColumnSize:=4, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, _
         DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, _
         FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int")> _
        Public Overridable Property EmployeeImageId() As Nullable(Of Integer)
            Get
                Return Me._EmployeeImageId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._EmployeeImageId = value
            End Set
        End Property


        ''' <summary>
        ''' Described as a non-null foreign key to EmployeeId in h_Employee; the setter itself does
        ''' no check and stores whatever is passed.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="EmployeeId", ColumnOrdinal:=0, ColumnSize:=4, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
         DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="EmployeeId", _
         FkTableName:="h_Employee", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int")> _
        Public Overridable Property EmployeeId() As Nullable(Of Integer)
            Get
                Return Me._EmployeeId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._EmployeeId = value
            End Set
        End Property


        ''' <summary>
        ''' ColumnSize 2147483647 is Int32.MaxValue, the largest length the metadata can state; the
        ''' provider type is SqlBinary over an image column.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Binary, ColumnDescription:="", ColumnName:="ImageFile", ColumnOrdinal:=0, ColumnSize:=2147483647, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, _
         DataTypeName:=Nothing, DataType:=GetType(Byte()), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
         FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBinary), _
         CoreDbType:="image")> _
        Public Overridable Property ImageFile() As Byte()
            Get
                Return Me._ImageFile
            End Get
            Set(ByVal value As Byte())
                Me._ImageFile = value
            End Set
        End Property


        ''' <summary>
        ''' CreatedBy, CreatedOn, LastModifiedOn and LastModifiedBy are the only properties whose
        ''' attributes allow nulls, so Nothing is a valid stored state for each of them.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
         DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
         FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property


        ''' <summary>
        ''' Precision 23 and scale 3 match the datetime column type, which keeps three
        ''' fractional-second digits.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
         DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
         FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
         CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._CreatedOn = value
            End Set
        End Property


        ''' <summary>
        ''' Carries the same datetime metadata as CreatedOn; nothing in this class sets it, so
        ''' callers must update it themselves when a record changes.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
         DataTypeName:=Nothing, DataType:=GetType(Date), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
         FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), _
         CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._LastModifiedOn = value
            End Set
        End Property


        ''' <summary>
        ''' Paired with LastModifiedOn by meaning only; the two setters are independent and neither
        ''' updates the other.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, _
         IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, _
         DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, _
         DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, _
         FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), _
         CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

    End Class
End Namespace
