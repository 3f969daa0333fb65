#Region "Namespace"

Namespace Model

#End Region

''' <summary>
''' Holds one r_RatioFormulaChild row in four nullable properties, one for each table column.
''' Nothing marks a value as absent: the data access class stores it as NULL on insert, leaves the
''' column unchanged on update, and sets it when a column read back is NULL. Each property carries
''' an AdDbColumnInfo attribute recording its column name, type, size, nullability and key role. The
''' property names must match the column names exactly, because the reflection-based conversions
''' look columns up by property name.
''' </summary>
Public Class r_RatioFormulaChild

        #Region "Member Variables"

        ''' <summary>
        ''' The backing fields are nullable so that "not set" can be told apart from zero or a real
        ''' date.
        ''' </summary>
        Private _RatioFormulaChildId As Integer?
        Private _RatioFormulaId As Integer?
        Private _ApplicableDate As DateTime?
        Private _FormulaValue As Decimal?

        #End Region

				#Region "Constructors"
				''' <summary>
				''' The parameterless constructor is what BuildList and ToListOfObjects use before
				''' filling properties one at a time.
				''' </summary>
				Public Sub New()
				End Sub
			
				Public Sub New(ByVal ratioformulachildid As Integer?, ByVal ratioformulaid As Integer?, ByVal applicabledate As DateTime?, ByVal formulavalue As Decimal?)
						Me._RatioFormulaChildId = ratioformulachildid
						Me._RatioFormulaId = ratioformulaid
						Me._ApplicableDate = applicabledate
						Me._FormulaValue = formulavalue
				End Sub

				#End Region

				#Region "Public Properties "

				''' <summary>
				''' The identity primary key: Insert leaves it out and reports the generated value
				''' back, while Update and Delete use it as the default match.
				''' </summary>
				<AdDbColumnInfo(DbType:=DbType.Int32, columnDescription:="", ColumnName:="RatioFormulaChildId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
				Public Overridable Property RatioFormulaChildId() As Integer?
						Get
								Return Me._RatioFormulaChildId
						End Get
						Set(ByVal value As Integer?)
								Me._RatioFormulaChildId = value
						End Set
				End Property

				''' <summary>
				''' The attribute marks this column as a foreign key to RatioFormulaId in
				''' r_RatioFormula, and as not nullable.
				''' </summary>
				<AdDbColumnInfo(DbType:=DbType.Int32, columnDescription:="", ColumnName:="RatioFormulaId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=True, FkColumnName:="RatioFormulaId", FkTableName:="r_RatioFormula", NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlInt32), CoreDbType:="int")> _
				Public Overridable Property RatioFormulaId() As Integer?
						Get
								Return Me._RatioFormulaId
						End Get
						Set(ByVal value As Integer?)
								Me._RatioFormulaId = value
						End Set
				End Property

				''' <summary>
				''' DateTime.MinValue is read by the data access class as "store NULL" on both
				''' insert and update.
				''' </summary>
				<AdDbColumnInfo(DbType:=DbType.DateTime, columnDescription:="", ColumnName:="ApplicableDate", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
				Public Overridable Property ApplicableDate() As DateTime?
						Get
								Return Me._ApplicableDate
						End Get
						Set(ByVal value As DateTime?)
								Me._ApplicableDate = value
						End Set
				End Property

				''' <summary>
				''' The attribute maps this property to a money column, and Decimal.MinValue
				''' requests NULL on update.
				''' </summary>
				<AdDbColumnInfo(DbType:=DbType.Decimal, columnDescription:="", ColumnName:="FormulaValue", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Decimal), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=19, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlTypes.SqlMoney), CoreDbType:="money")> _
				Public Overridable Property FormulaValue() As Decimal?
						Get
								Return Me._FormulaValue
						End Get
						Set(ByVal value As Decimal?)
								Me._FormulaValue = value
						End Set
				End Property

				#End Region
		End Class
End Namespace
