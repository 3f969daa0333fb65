' Holds one row of a code table as an in-memory object: a key, a two-part code, a description, two
' optional parameters, a system-entry flag, a logic text and audit fields for creation and last
' change. Each value lives in a private backing field and is reached through an overridable
' property whose getter and setter only read or write that field. Each property carries an
' AdDbColumnInfoAttribute recording the matching column's name, SQL type, size and nullability for
' code that reads these attributes. No call order is required: an object can be filled through the
' full constructor or one property at a time.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Pelravia.AD.DataAccess

Namespace Model

    ''' <summary>
    ''' Nothing here validates values or touches the database. The column rules written in the
    ''' attributes are not enforced by the setters, so the object carries whatever it is given.
    ''' </summary>
    Public Class b_Code

        ''' <summary>
        ''' Nullable, so an object built by the parameterless constructor can tell "not yet
        ''' assigned" (HasValue False) from a real key such as 0, even though the column allows no
        ''' nulls.
        ''' </summary>
        Private _CodeId  As System.Nullable(Of Int32)

        ''' <summary>
        ''' Paired with _SubCode. The attributes declare them as fixed-length char columns of 2 and
        ''' 3 characters.
        ''' </summary>
        Private _MainCode  As String

        Private _SubCode  As String

        Private _Description  As String

        ''' <summary>
        ''' _Param1 and _Param2 map to nullable varchar(500) columns, so Nothing is a legitimate
        ''' stored value here, unlike for _MainCode, _SubCode and _Description.
        ''' </summary>
        Private _Param1  As String

        Private _Param2  As String

        ''' <summary>
        ''' Has three states in memory (True, False or unset), while the bit column it maps to
        ''' allows only True or False.
        ''' </summary>
        Private _IsSysEntry  As System.Nullable(Of Boolean)

        Private _CodeLogic  As String

        ''' <summary>
        ''' _CreatedBy through _LastModifiedOn form the audit data for creation and last change. All
        ''' four map to nullable columns, so a new object may leave them unset.
        ''' </summary>
        Private _CreatedBy  As System.Nullable(Of Int32)

        Private _CreatedOn  As System.Nullable(Of System.DateTime)

        Private _LastModifiedBy  As System.Nullable(Of Int32)

        Private _LastModifiedOn  As System.Nullable(Of System.DateTime)

        ''' <summary>
        ''' Leaves every field at its default: Nothing for each string and HasValue False for each
        ''' Nullable field.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub



        ''' <summary>
        ''' Arguments bind by position in the same order as the fields. createdby and lastmodifiedby
        ''' share a type, as do createdon and lastmodifiedon, so swapping either pair compiles and
        ''' stores the values in the wrong fields; named arguments avoid this.
        ''' </summary>
        Public Sub New(ByVal codeid As System.Nullable(Of Int32), ByVal maincode As String, ByVal subcode As String, ByVal description As String, ByVal param1 As String, ByVal param2 As String, ByVal issysentry As System.Nullable(Of Boolean), ByVal codelogic As String, ByVal createdby As System.Nullable(Of Int32), ByVal createdon As System.Nullable(Of System.DateTime), ByVal lastmodifiedby As System.Nullable(Of Int32), ByVal lastmodifiedon As System.Nullable(Of System.DateTime))
            ' Runs the parameterless constructor first, so any setup placed there also happens
            ' here before the fields are assigned.
            Me.New()
            ' Fields are written directly, not through the properties, so a subclass override of a
            ' property setter is not called during construction.
            Me._CodeId = codeid
            Me._MainCode = maincode
            Me._SubCode = subcode
            Me._Description = description
            Me._Param1 = param1
            Me._Param2 = param2
            Me._IsSysEntry = issysentry
            Me._CodeLogic = codelogic
            Me._CreatedBy = createdby
            Me._CreatedOn = createdon
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon
        End Sub


        ''' <summary>
        ''' IsIdentity and IsAutoIncrement are false, so the column does not generate the key.
        ''' AllowDbNull is false, so the row needs a value here, yet the setter accepts Nothing.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CodeId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=true, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property CodeId() As System.Nullable(Of Int32)
            Get
                Dim returnValue As System.Nullable(Of Int32) = Me._CodeId
                Return returnValue
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                ' Stores the value as given. A key of 0 or a negative number is accepted like any
                ' other.
                Me._CodeId = value
            End Set
        End Property

        ''' <summary>
        ''' For a char(2) column, SQL Server pads shorter values with spaces, so "A" stored reads
        ''' back as "A " and can differ from an unpadded string in comparisons. The setter neither
        ''' trims nor limits length.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char", DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="MainCode", ColumnOrdinal:=0, ColumnSize:=2, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property MainCode() As String
            Get
                Dim returnValue As String = Me._MainCode
                Return returnValue
            End Get
            Set(ByVal value As String)
                Me._MainCode = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same padding rule with a width of 3, so "AB" reads back as "AB ". The
        ''' attributes mark neither MainCode nor SubCode as unique or as a key.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="char", DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="SubCode", ColumnOrdinal:=0, ColumnSize:=3, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property SubCode() As String
            Get
                Dim returnValue As String = Me._SubCode
                Return returnValue
            End Get
            Set(ByVal value As String)
                Me._SubCode = value
            End Set
        End Property

        ''' <summary>
        ''' Maps to varchar(75) with nulls disallowed, yet Nothing or a longer string passes the
        ''' setter unchanged. The attribute is the only place in this class where those limits are
        ''' recorded.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, ColumnSize:=75, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property Description() As String
            Get
                Dim returnValue As String = Me._Description
                Return returnValue
            End Get
            Set(ByVal value As String)
                Me._Description = value
            End Set
        End Property

        ''' <summary>
        ''' AllowDbNull is true here, unlike for the columns above, so Param1 may hold Nothing. Up
        ''' to 500 characters fit the column.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Param1", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property Param1() As String
            Get
                Dim returnValue As String = Me._Param1
                Return returnValue
            End Get
            Set(ByVal value As String)
                Me._Param1 = value
            End Set
        End Property

        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="Param2", ColumnOrdinal:=0, ColumnSize:=500, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property Param2() As String
            Get
                Dim returnValue As String = Me._Param2
                Return returnValue
            End Get
            Set(ByVal value As String)
                Me._Param2 = value
            End Set
        End Property

        ''' <summary>
        ''' The bit column disallows nulls, so an unset IsSysEntry (HasValue False) has no matching
        ''' column value.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlBoolean), CoreDbType:="bit", DbType:=System.Data.DbType.Boolean, ColumnDescription:="", ColumnName:="IsSysEntry", ColumnOrdinal:=0, ColumnSize:=1, IsUnique:=false, IsKey:=false, AllowDbNull:=false, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Boolean), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property IsSysEntry() As System.Nullable(Of Boolean)
            Get
                Dim returnValue As System.Nullable(Of Boolean) = Me._IsSysEntry
                Return returnValue
            End Get
            Set(ByVal value As System.Nullable(Of Boolean))
                Me._IsSysEntry = value
            End Set
        End Property

        ''' <summary>
        ''' Maps to a nullable varchar(100). The setter keeps any text, including one longer than
        ''' the 100 characters the attribute records.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlString), CoreDbType:="varchar", DbType:=System.Data.DbType.String, ColumnDescription:="", ColumnName:="CodeLogic", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property CodeLogic() As String
            Get
                Dim returnValue As String = Me._CodeLogic
                Return returnValue
            End Get
            Set(ByVal value As String)
                Me._CodeLogic = value
            End Set
        End Property

        ''' <summary>
        ''' Audit user ids are plain Int32 values. FkTableName is Nothing and IsForeignKey is false,
        ''' so the attribute ties them to no other table.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Int32)
            Get
                Dim returnValue As System.Nullable(Of Int32) = Me._CreatedBy
                Return returnValue
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' SQL Server datetime stores time in steps of about 3 milliseconds, so a time ending in
        ''' .001 seconds comes back ending in .000 after a round trip. Comparisons against the value
        ''' set here can therefore fail.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property CreatedOn() As System.Nullable(Of System.DateTime)
            Get
                Dim returnValue As System.Nullable(Of System.DateTime) = Me._CreatedOn
                Return returnValue
            End Get
            Set(ByVal value As System.Nullable(Of System.DateTime))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' No member of this class sets LastModifiedBy together with LastModifiedOn. Keeping the
        ''' pair consistent is left to the code that assigns them.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), CoreDbType:="int", DbType:=System.Data.DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(Int32), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Int32)
            Get
                Dim returnValue As System.Nullable(Of Int32) = Me._LastModifiedBy
                Return returnValue
            End Get
            Set(ByVal value As System.Nullable(Of Int32))
                Me._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same datetime column type as CreatedOn, with the same millisecond rounding. The
        ''' class does not compare it with CreatedOn, so a modification time earlier than the
        ''' creation time is accepted.
        ''' </summary>
        <AdDbColumnInfoAttribute(FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime", DbType:=System.Data.DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=false, IsKey:=false, AllowDbNull:=true, IsIdentity:=false, IsAutoIncrement:=false, DataTypeName:=Nothing, DataType:=GetType(System.DateTime), IsPrimaryKey:=false, HasDefaultValue:=false, DefaultValue:=Nothing, IsReadOnly:=false, IsForeignKey:=false)> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of System.DateTime)
            Get
                Dim returnValue As System.Nullable(Of System.DateTime) = Me._LastModifiedOn
                Return returnValue
            End Get
            Set(ByVal value As System.Nullable(Of System.DateTime))
                ' Like every other setter here, this one only assigns the field. Setting the
                ' property raises no change notification and marks nothing as modified.
                Me._LastModifiedOn = value
            End Set
        End Property

    End Class
End Namespace
