' Holds one row of the NPACalcLock table as an AdEntity subclass, with one nullable field per
' column and an Overridable property wrapping each field. Each property carries an
' AdDbColumnInfoAttribute giving the column name, database type, size, nullability and key role,
' which code that reads the attribute can use. Values come in through the eight-argument
' constructor or through the setters. Neither path checks or converts anything, so whatever is
' assigned is exactly what is read back.
Option Strict Off

Imports Pelravia.Bank.Model

Namespace Model

    ''' <summary>
    ''' There are no comments for x_NPACalcLock in the schema.
    ''' </summary>
    Public Class x_NPACalcLock
        Inherits AdEntity
#Region " Class Member Declarations "
        ''' <summary>
        ''' Backing field for the identity key column. It stays Nothing after the parameterless
        ''' constructor until a caller or the setter assigns it.
        ''' </summary>
        Private _NPACalcLockId As Nullable(Of Integer)
        Private _NPACalculationDate As Nullable(Of Date)
        ''' <summary>
        ''' Holds the value of the column that the attribute below declares as a foreign key to
        ''' g_AccountHead.AccountHeadId.
        ''' </summary>
        Private _AccountHeadId As Nullable(Of Integer)
        Private _PassedBy As Nullable(Of Integer)
        Private _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' None of the Created and LastModified fields is filled in by this class. They hold only
        ''' what callers assign.
        ''' </summary>
        Private _CreatedOn As Nullable(Of Date)
        Private _LastModifiedBy As Nullable(Of Integer)
        Private _LastModifiedOn As Nullable(Of Date)
#End Region
        ''' <summary>
        ''' Leaves all eight fields as Nothing, meaning HasValue is False, so the object begins with
        ''' no column values set.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' The arguments map to fields by position, in the same order as the field declarations.
        ''' Several of them share a type, such as createdby, passedby and lastmodifiedby, which are
        ''' all Nullable(Of Integer). Swapping two of them still compiles and silently stores values
        ''' in the wrong columns.
        ''' </summary>
        Public Sub New(ByVal npacalclockid As Nullable(Of Integer), ByVal npacalculationdate As Nullable(Of Date), ByVal accountheadid As Nullable(Of Integer), ByVal passedby As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))

            ' The constructor writes to the fields directly instead of going through the
            ' Overridable setters. A subclass that overrides a setter therefore does not see these
            ' initial values pass through its override.
            Me._NPACalcLockId = npacalclockid
            Me._NPACalculationDate = npacalculationdate
            Me._AccountHeadId = accountheadid
            Me._PassedBy = passedby
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

#Region " Class Property Declarations "
        ''' <summary>
        ''' The attribute marks this column as identity, auto-increment, primary key, read-only and
        ''' non-nullable. The property still has a public setter, so the read-only flag is metadata
        ''' only and this class does not block assignment. Because AllowDbNull is False, Nothing
        ''' here can only mean that no value has been assigned in memory.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="NPACalcLockId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property NPACalcLockId() As Nullable(Of Integer)
            Get
                Return Me._NPACalcLockId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._NPACalcLockId = value
            End Set
        End Property


        ''' <summary>
        ''' Maps to a SQL Server datetime column with precision 23 and scale 3. A .NET Date earlier
        ''' than 1753 fits in this property but not in that column type.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="NPACalculationDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property NPACalculationDate() As Nullable(Of Date)
            Get
                Return Me._NPACalculationDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._NPACalculationDate = value
            End Set
        End Property

        ''' <summary>
        ''' The attribute names g_AccountHead.AccountHeadId as the referenced column, and
        ''' AllowDbNull is True, so Nothing is a legal value. The setter does not check that the id
        ''' exists in that table.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountHeadId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="AccountHeadId", FkTableName:="g_AccountHead", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountHeadId() As Nullable(Of Integer)
            Get
                Return Me._AccountHeadId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._AccountHeadId = value
            End Set
        End Property

        ''' <summary>
        ''' PassedBy is declared as a plain nullable int column with IsForeignKey False, so the
        ''' attribute records no table for its values.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="PassedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property PassedBy() As Nullable(Of Integer)
            Get
                Return Me._PassedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._PassedBy = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other DateTime columns, this uses size 8 and SqlDateTime as its
        ''' provider-specific type. The same value range therefore applies here as to
        ''' NPACalculationDate.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of Date)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._CreatedOn = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.Int32), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of Date)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of Date))
                ' The setter only stores the value. It does not update LastModifiedBy or any other
                ' field, so every field changes only when it is assigned directly.
                Me._LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

End Namespace
