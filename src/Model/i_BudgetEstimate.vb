' Holds one budget-estimate record in nullable fields. Each field is exposed through an
' overridable property whose AdDbColumnInfo attribute describes the matching database column: its
' name, type, nullability, key role and foreign-key target. Callers can build an instance in two
' ways: use the empty constructor and set properties one by one, or pass all eight values
' positionally to the full constructor. Getters and setters read and write the backing fields
' directly. Nullability and key rules in the attributes are therefore only metadata and are not
' enforced by the properties themselves.
Imports System

Namespace Model
Public Class i_BudgetEstimate
#Region "Private Members"

    	''' <summary>
    	''' Nullable so an instance can exist before its identity value is known; the attribute on
    	''' BudgetEstimateId marks the column as identity, auto-increment and read-only.
    	''' </summary>
    	Private _BudgetEstimateId As Integer?
    	Private _OrgElementId As Integer?
    	Private _OrgElementDepartmentId As Integer?
    	Private _FinancialYearId As Integer?
    	Private _CreatedBy As Integer?
    	''' <summary>
    	''' Date? rather than Date, so an unset timestamp is Nothing instead of Date.MinValue.
    	''' </summary>
    	Private _CreatedOn As Date?
    	Private _LastModifiedBy As Integer?
    	Private _LastModifiedOn As Date?
#End Region

    ''' <summary>
    ''' Leaves every field Nothing. Callers that fill the record property by property rely on this.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Arguments are assigned in declaration order. The first five parameters are all Integer?, so
    ''' swapping any two of them still compiles and silently stores values in the wrong fields. For
    ''' example, passing a financial year id second would put it in OrgElementId.
    ''' </summary>
    Public Sub New(ByVal budgetestimateid As Integer?, ByVal orgelementid As Integer?, ByVal orgelementdepartmentid As Integer?, ByVal financialyearid As Integer?, ByVal createdby As Integer?, ByVal createdon As Date?, ByVal lastmodifiedby As Integer?, ByVal lastmodifiedon As Date?)
    _BudgetEstimateId = budgetestimateid
    _OrgElementId = orgelementid
    _OrgElementDepartmentId = orgelementdepartmentid
    _FinancialYearId = financialyearid
    _CreatedBy = createdby
    _CreatedOn = createdon
    _LastModifiedBy = lastmodifiedby
    _LastModifiedOn = lastmodifiedon
    End Sub



#Region "Public Properties"
    ''' <summary>
    ''' Primary key, identity and read-only, with AllowDbNull false. ColumnOrdinal is 0 on this and
    ''' every other attribute in the class, so only ColumnName tells the columns apart.
    ''' </summary>
    <AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "BudgetEstimateId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := true,IsAutoIncrement := True,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := True,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := True,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision :=10,NumericScale :=255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType :="int")> _
		Public Overridable Property BudgetEstimateId() As Integer? 
            Get 
                Return _BudgetEstimateId
            End Get
            Set(ByVal value As Integer?)
                
                ' Assigns with no check. Nothing or any integer is accepted even though the column
                ' is flagged read-only and non-null.
                _BudgetEstimateId = value
            End Set 
        End Property
    ''' <summary>
    ''' Foreign key to g_OrgElement.OrgElementId with AllowDbNull false, so a stored estimate needs
    ''' an org element even though the property allows Nothing.
    ''' </summary>
    <AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "OrgElementId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := True,FkColumnName := "OrgElementId",FkTableName := "g_OrgElement",NumericPrecision :=10,NumericScale :=255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType :="int")> _
		Public Overridable Property OrgElementId() As Integer? 
            Get 
                Return _OrgElementId
            End Get
            Set(ByVal value As Integer?)
                
                _OrgElementId = value
            End Set 
        End Property
    ''' <summary>
    ''' Foreign key to g_OrgElementDepartment. It is the only foreign key here with AllowDbNull
    ''' True, so an estimate may have no department.
    ''' </summary>
    <AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "OrgElementDepartmentId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := True,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := True,FkColumnName := "OrgElementDepartmentId",FkTableName := "g_OrgElementDepartment",NumericPrecision :=10,NumericScale :=255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType :="int")> _
		Public Overridable Property OrgElementDepartmentId() As Integer? 
            Get 
                Return _OrgElementDepartmentId
            End Get
            Set(ByVal value As Integer?)
                
                _OrgElementDepartmentId = value
            End Set 
        End Property
    ''' <summary>
    ''' Foreign key to b_FinancialYear.FinancialYearId with AllowDbNull false. Together with
    ''' OrgElementId, it is required for a stored row.
    ''' </summary>
    <AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "FinancialYearId",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := false,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := True,FkColumnName := "FinancialYearId",FkTableName := "b_FinancialYear",NumericPrecision :=10,NumericScale :=255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType :="int")> _
		Public Overridable Property FinancialYearId() As Integer? 
            Get 
                Return _FinancialYearId
            End Get
            Set(ByVal value As Integer?)
                
                _FinancialYearId = value
            End Set 
        End Property
    ''' <summary>
    ''' Plain nullable int. IsForeignKey is false, so no target table is named for the creating
    ''' user's id.
    ''' </summary>
    <AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "CreatedBy",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := True,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision :=10,NumericScale :=255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType :="int")> _
		Public Overridable Property CreatedBy() As Integer? 
            Get 
                Return _CreatedBy
            End Get
            Set(ByVal value As Integer?)
                
                _CreatedBy = value
            End Set 
        End Property
    ''' <summary>
    ''' The only column here flagged HasDefaultValue True, so the database can supply CreatedOn when
    ''' the row is inserted without it. NumericPrecision 23 and NumericScale 3 describe the SQL
    ''' datetime column, not a decimal.
    ''' </summary>
    <AdDbColumnInfo(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "CreatedOn",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := True,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Date),IsPrimaryKey := false,HasDefaultValue := True,DefaultValue := 0,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision :=23,NumericScale :=3,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType :="datetime")> _
		Public Overridable Property CreatedOn() As Date? 
            Get 
                Return _CreatedOn
            End Get
            Set(ByVal value As Date?)
                
                _CreatedOn = value
            End Set 
        End Property
    ''' <summary>
    ''' Mirrors CreatedBy: nullable int with no foreign-key target. It is meant to be set on update
    ''' rather than insert.
    ''' </summary>
    <AdDbColumnInfo(DbType := System.Data.DbType.Int32,ColumnDescription := "",ColumnName := "LastModifiedBy",ColumnOrdinal := 0,ColumnSize := 4,IsUnique := false,IsKey := false,AllowDbNull := True,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Integer),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision :=10,NumericScale :=255,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlInt32),CoreDbType :="int")> _
		Public Overridable Property LastModifiedBy() As Integer? 
            Get 
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Integer?)
                
                _LastModifiedBy = value
            End Set 
        End Property
    ''' <summary>
    ''' Unlike CreatedOn, this column has HasDefaultValue false. It stays Nothing in the database
    ''' unless a caller assigns it.
    ''' </summary>
    <AdDbColumnInfo(DbType := System.Data.DbType.DateTime,ColumnDescription := "",ColumnName := "LastModifiedOn",ColumnOrdinal := 0,ColumnSize := 8,IsUnique := false,IsKey := false,AllowDbNull := True,IsIdentity := false,IsAutoIncrement := false,DataTypeName := Nothing,DataType := GetType(Date),IsPrimaryKey := false,HasDefaultValue := false,DefaultValue := Nothing,IsReadOnly := false,IsForeignKey := false,FkColumnName := Nothing,FkTableName := Nothing,NumericPrecision :=23,NumericScale :=3,ProviderSpecificDataType := GetType(System.Data.SqlTypes.SqlDateTime),CoreDbType :="datetime")> _
		Public Overridable Property LastModifiedOn() As Date? 
            Get 
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Date?)
                
                ' Stores the value unchanged. No conversion or rounding to SQL datetime precision
                ' happens here.
                _LastModifiedOn = value
            End Set 
        End Property
#End Region
End Class
End Namespace
