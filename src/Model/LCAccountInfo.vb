' Holds one row of the LCAccountInfo table as an in-memory object derived from AdEntity. It has
' seven Nullable properties, each backed by a private field and tagged with an
' AdDbColumnInfoAttribute. The attribute records the column's name, database type, size, key flags
' and null rule. Getters and setters copy values through with no checks or side effects. An
' instance is built either empty and then filled through the properties, or in one step by the
' seven-argument constructor, which writes the fields directly.
Imports System

Namespace Model
    '''<summary>
    ''' There are no comments for LCAccountInfo in the schema.
    '''</summary>
    Public Class LCAccountInfo
        Inherits AdEntity


        '''<summary>
        ''' There are no comments for LCAccountInfoId in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCAccountInfoId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LCAccountInfoId() As Nullable(Of Integer)
            Get
                ' Returns the field exactly as stored, which is Nothing (HasValue False) until
                ' something assigns it, because the parameterless constructor leaves it empty.
                Return _LCAccountInfoId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                ' Accepts any value, including Nothing, even though the attribute flags this
                ' column as identity, auto-increment and read-only; nothing in this class blocks
                ' the write, so the rule lives only in the attribute.
                _LCAccountInfoId = Value
            End Set
        End Property
        ''' <summary>
        ''' Backing field for the primary key; being Nullable, it lets an entity carry no key at
        ''' all, while the attribute marks the column itself as AllowDbNull False.
        ''' </summary>
        Private _LCAccountInfoId As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for LCApplicationId in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LCApplicationId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="LCApplicationId", FkTableName:="LCApplication", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LCApplicationId() As Nullable(Of Integer)
            Get
                Return _LCApplicationId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LCApplicationId = Value
            End Set
        End Property
        ''' <summary>
        ''' Backing field for the only column in this class that the attribute flags as a foreign
        ''' key, naming column LCApplicationId in table LCApplication; the class does not check that
        ''' such a row exists.
        ''' </summary>
        Private _LCApplicationId As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for AccountId in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="AccountId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property AccountId() As Nullable(Of Integer)
            Get
                Return _AccountId
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _AccountId = Value
            End Set
        End Property
        ''' <summary>
        ''' Plain int column with no foreign-key flag in its attribute, so the class accepts any
        ''' integer or Nothing here.
        ''' </summary>
        Private _AccountId As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for CreatedBy in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _CreatedBy = Value
            End Set
        End Property
        ''' <summary>
        ''' CreatedBy and CreatedOn are marked AllowDbNull False, yet their Nullable types still let
        ''' an instance hold Nothing for them; the attribute records the rule and the class does not
        ''' enforce it.
        ''' </summary>
        Private _CreatedBy As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for CreatedOn in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _CreatedOn = Value
            End Set
        End Property
        Private _CreatedOn As Nullable(Of DateTime)

        '''<summary>
        ''' There are no comments for LastModifyBy in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.Int32, ColumnDescription:=Nothing, ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifyBy() As Nullable(Of Integer)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal Value As Nullable(Of Integer))
                _LastModifyBy = Value
            End Set
        End Property
        ''' <summary>
        ''' This field and the one below are the two columns here whose attribute says AllowDbNull
        ''' True, so Nothing is an expected value for a row that was never modified.
        ''' </summary>
        Private _LastModifyBy As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for LastModifiedOn in the schema.
        '''</summary>
        <AdDbColumnInfoAttribute(DbType:=System.Data.DbType.DateTime, ColumnDescription:=Nothing, ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                _LastModifiedOn = Value
            End Set
        End Property
        ''' <summary>
        ''' Maps to a SQL Server datetime column, whose range starts in 1753, while .NET DateTime
        ''' starts at year 1; an earlier date can be held in this field but not stored in that
        ''' column.
        ''' </summary>
        Private _LastModifiedOn As Nullable(Of DateTime)

        ''' <summary>
        ''' Leaves all seven fields Nothing; callers then fill them one by one through the
        ''' properties.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Arguments are positional, and five of them share the type Nullable(Of Integer), so
        ''' swapping accountid and createdby compiles without warning and puts each value under the
        ''' other column.
        ''' </summary>
        Public Sub New(ByVal lcaccountinfoid As Nullable(Of Integer), ByVal lcapplicationid As Nullable(Of Integer), ByVal accountid As Nullable(Of Integer), ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of DateTime), ByVal lastmodifyby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of DateTime))
            ' Runs the AdEntity constructor before any field of this class is assigned.
            MyBase.New
            ' Visual Basic names are case-insensitive, so each lower-case parameter hides the
            ' property of the same name; the assignments therefore go through Me to the underscore
            ' fields, which also means a subclass's overridden setters are not called during
            ' construction.
            Me._LCAccountInfoId = lcaccountinfoid
            Me._LCApplicationId = lcapplicationid
            Me._AccountId = accountid
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifyBy = lastmodifyby
            Me._LastModifiedOn = lastmodifiedon
        End Sub

    End Class

End Namespace
