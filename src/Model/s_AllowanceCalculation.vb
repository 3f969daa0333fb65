' Holds one allowance calculation row as a plain object, with one nullable property per database
' column. Each property carries AdDbColumnInfoAttribute metadata from the imported data access
' component, giving the column's name, SQL and .NET types, size, key flags and nullability. The
' class has no logic: values are stored and returned unchanged, and nothing is computed or
' checked. Either constructor can be used; the parameterless one leaves every value Nothing until
' the properties are set. Two columns are marked as foreign keys into s_AllowanceDeduction.
Imports System.Data
Imports AdDataAccessComponent

Namespace Model

''' <summary>
''' Each instance keeps its own ten backing fields, and no shared state exists. Every property is
''' Overridable, so a subclass can change how any value is read or stored.
''' </summary>
Public Class s_AllowanceCalculation

        ''' <summary>
        ''' Leaves all ten fields Nothing, so HasValue is False on each of them. A caller building a
        ''' new row sets the properties one by one afterwards.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Takes one argument per column, in the order the properties are declared, and copies each
        ''' straight into its backing field. Because fields are assigned rather than properties, a
        ''' subclass override of a setter does not run during construction. No argument is
        ''' validated: Nothing is accepted everywhere, including for columns whose metadata says
        ''' AllowDbNull False.
        ''' </summary>
        Public Sub New(ByVal allowancecalculationid As System.Nullable(Of Integer), ByVal entrydate As System.Nullable(Of DateTime), ByVal allowancedeductionid As System.Nullable(Of Integer), ByVal t_alownaceldeductionid As System.Nullable(Of Integer), ByVal witheffectfrom As System.Nullable(Of DateTime), ByVal percentage As System.Nullable(Of Decimal), ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of DateTime), ByVal lastmodifyby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of DateTime))
            ' May be Nothing for a row not yet saved, since the metadata marks this column as an
            ' identity value.
            _AllowanceCalculationid = allowancecalculationid
            _EntryDate = entrydate
            _AllowanceDeductionID = allowancedeductionid
            ' Kept apart from allowancedeductionid, although the metadata of both columns points
            ' at the same foreign key column and table.
            _T_AlownacelDeductionId = t_alownaceldeductionid
            _WithEffectFrom = witheffectfrom
            _Percentage = percentage
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifyBy = lastmodifyby
            _LastModifiedOn = lastmodifiedon
        End Sub


#Region "Public Properties"

        Private _AllowanceCalculationid As System.Nullable(Of Integer)
        ''' <summary>
        ''' The metadata marks this column as primary key, identity, auto-increment and read-only,
        ''' yet the property keeps a public setter, so this class records those flags but does not
        ''' enforce them. ColumnOrdinal is 0 here and on every other column, so the ordinal does not
        ''' tell the columns apart.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AllowanceCalculationid", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsPrimaryKey:=True, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(System.Int32), IsForeignKey:=False, IsKey:=False, IsReadOnly:=True, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> Public Overridable Property AllowanceCalculationid() As System.Nullable(Of Integer)
            Get
                Return _AllowanceCalculationid
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _AllowanceCalculationid = value
            End Set
        End Property

        Private _EntryDate As System.Nullable(Of DateTime)
        ''' <summary>
        ''' The metadata says AllowDbNull False while the property type is nullable, so EntryDate
        ''' can be unset in memory. Any code that writes the row needs a value here.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="EntryDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(System.DateTime), IsForeignKey:=False, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> Public Overridable Property EntryDate() As System.Nullable(Of DateTime)
            Get
                Return _EntryDate
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _EntryDate = value
            End Set
        End Property

        Private _AllowanceDeductionID As System.Nullable(Of Integer)
        ''' <summary>
        ''' Not null per the metadata, and recorded as a foreign key to the AllowanceDeductionID
        ''' column of s_AllowanceDeduction. This class does not check that the referenced row
        ''' exists.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="AllowanceDeductionID", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(System.Int32), IsForeignKey:=True, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:="AllowanceDeductionID", FkTableName:="s_AllowanceDeduction")> Public Overridable Property AllowanceDeductionID() As System.Nullable(Of Integer)
            Get
                Return _AllowanceDeductionID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _AllowanceDeductionID = value
            End Set
        End Property

        Private _T_AlownacelDeductionId As System.Nullable(Of Integer)
        ''' <summary>
        ''' Recorded with the same FkColumnName and FkTableName as AllowanceDeductionID, so both
        ''' values refer to rows of s_AllowanceDeduction through that table's AllowanceDeductionID
        ''' column. The two properties are independent and can hold different IDs.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="T_AlownacelDeductionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(System.Int32), IsForeignKey:=True, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:="AllowanceDeductionID", FkTableName:="s_AllowanceDeduction")> Public Overridable Property T_AlownacelDeductionId() As System.Nullable(Of Integer)
            Get
                Return _T_AlownacelDeductionId
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _T_AlownacelDeductionId = value
            End Set
        End Property

        Private _WithEffectFrom As System.Nullable(Of DateTime)
        ''' <summary>
        ''' The metadata marks this column AllowDbNull True, so Nothing is a valid stored value
        ''' here, unlike for EntryDate.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="WithEffectFrom", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(System.DateTime), IsForeignKey:=False, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> Public Overridable Property WithEffectFrom() As System.Nullable(Of DateTime)
            Get
                Return _WithEffectFrom
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _WithEffectFrom = value
            End Set
        End Property

        Private _Percentage As System.Nullable(Of Decimal)
        ''' <summary>
        ''' Despite the name, the column is SQL money mapped to Decimal. The setter keeps any
        ''' Decimal unchanged, so 150 or -3 is accepted with no range check. SqlMoney keeps four
        ''' decimal places, so a value such as 12.34567 is rounded to 12.3457 once stored.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="money", DbType:=DbType.Decimal, ColumnDescription:="", ColumnName:="Percentage", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlMoney), DataType:=GetType(System.Decimal), IsForeignKey:=False, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> Public Overridable Property Percentage() As System.Nullable(Of Decimal)
            Get
                Return _Percentage
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                _Percentage = value
            End Set
        End Property

        Private _CreatedBy As System.Nullable(Of Integer)
        ''' <summary>
        ''' The four audit columns from here on all allow null, and nothing in this class fills them
        ''' automatically. The caller supplies the user ID and timestamps.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(System.Int32), IsForeignKey:=False, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property

        Private _CreatedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Set only by the constructor or the setter; the class never stamps the current time
        ''' itself.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(System.DateTime), IsForeignKey:=False, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property

        Private _LastModifyBy As System.Nullable(Of Integer)
        <AdDbColumnInfoAttribute(CoreDbType:="int", DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifyBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlInt32), DataType:=GetType(System.Int32), IsForeignKey:=False, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> Public Overridable Property LastModifyBy() As System.Nullable(Of Integer)
            Get
                Return _LastModifyBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                _LastModifyBy = value
            End Set
        End Property

        Private _LastModifiedOn As System.Nullable(Of DateTime)
        ''' <summary>
        ''' Like CreatedOn, changes only when a caller sets it. The setter stores whatever DateTime
        ''' it is given, without comparing it to CreatedOn.
        ''' </summary>
        <AdDbColumnInfoAttribute(CoreDbType:="datetime", DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsPrimaryKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(System.Data.SqlTypes.SqlDateTime), DataType:=GetType(System.DateTime), IsForeignKey:=False, IsKey:=False, IsReadOnly:=False, HasDefaultValue:=False, DefaultValue:=Nothing, FkColumnName:=Nothing, FkTableName:=Nothing)> Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

End Namespace
