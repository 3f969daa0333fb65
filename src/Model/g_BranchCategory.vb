Imports System
Imports System.Data.SqlTypes
Imports Pelravia.Bank.DataAccessLayer
Imports System.ComponentModel
Imports Pelravia.Framework.DataAccessLayer

Namespace Model

    ''' <summary>
    ''' Holds one g_BranchCategory row as plain properties. A string of Nothing or a Nullable
    ''' without a value marks a column as not set, which g_BranchCategoryDalc.Update reads as leave
    ''' unchanged and Insert writes as NULL.
    ''' </summary>
    Public Class g_BranchCategory

#Region "Constructors"

        ''' <summary>
        ''' Leaves every field Nothing; BuildList and ToListOfObjects then fill only the columns
        ''' that are not DBNull.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets all six fields in column order; passing Nothing for a Nullable argument leaves that
        ''' field without a value.
        ''' </summary>
        Public Sub New(ByVal branchcategorycode As String, ByVal description As String, ByVal createdby As System.Nullable(Of Integer), ByVal createdon As System.Nullable(Of Date), ByVal lastmodifiedby As System.Nullable(Of Integer), ByVal lastmodifiedon As System.Nullable(Of Date))
            Me._BranchCategoryCode = branchcategorycode
            Me._Description = description
            Me._CreatedBy = createdby
            ' CreatedOn here binds to the createdon parameter, not to the property, because Visual
            ' Basic names ignore case and the parameter hides the member.
            Me._CreatedOn = CreatedOn
            Me._LastModifiedBy = lastmodifiedby
            Me._LastModifiedOn = lastmodifiedon

        End Sub

#End Region

#Region "Private Data"

        ''' <summary>
        ''' Key of the row: Update and Delete match on it when no criteria is given, and Update
        ''' never changes it.
        ''' </summary>
        Private _BranchCategoryCode As String

        Private _Description As String

        ''' <summary>
        ''' Nothing means unset; in Update, Int32.MinValue instead asks for the column to be set to
        ''' NULL.
        ''' </summary>
        Private _CreatedBy As System.Nullable(Of Integer)

        ''' <summary>
        ''' Both Insert and Update write DateTime.MinValue as NULL, while Nothing becomes NULL on
        ''' insert and leaves the column untouched on update.
        ''' </summary>
        Private _CreatedOn As System.Nullable(Of DateTime)

        Private _LastModifiedBy As System.Nullable(Of Integer)

        Private _LastModifiedOn As System.Nullable(Of DateTime)

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Records the column as a non-null char key of size 1; g_BranchCategoryDalc reads columns
        ''' by name and never reads these attributes. ToDataTable and ToListOfObjects reflect over
        ''' every public property, so a new property needs a matching column, plus matching steps in
        ''' BuildList and in the insert and update SQL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="BranchCategoryCode", ColumnOrdinal:=0, _
                ColumnSize:=1, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, _
                IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=True, _
                HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
                FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="char")> _
        Public Overridable Property BranchCategoryCode() As String
            Get
                Return Me._BranchCategoryCode
            End Get
            Set(ByVal value As String)
                Me._BranchCategoryCode = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable text of up to 50 characters. Update skips it when it is Nothing, so Update
        ''' can't clear it to NULL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.String, ColumnDescription:="", ColumnName:="Description", ColumnOrdinal:=0, _
                ColumnSize:=50, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
                IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, _
                HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
                FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlString), CoreDbType:="varchar")> _
        Public Overridable Property Description() As String
            Get
                Return Me._Description
            End Get
            Set(ByVal value As String)
                Me._Description = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable so that a NULL column read by BuildList stays without a value, rather than
        ''' turning into 0.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, _
                ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
                IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
                HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
                FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As System.Nullable(Of Integer)
            Get
                Return Me._CreatedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._CreatedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Only this column is marked with a default value. Insert always names the column and
        ''' sends NULL for an unset or MinValue date, so the database receives an explicit NULL
        ''' rather than being left to use that default.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, _
                ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
                IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
                HasDefaultValue:=True, DefaultValue:=0, IsReadOnly:=False, IsForeignKey:=False, _
                FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._CreatedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._CreatedOn = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same rules as CreatedBy: Nothing is unset, and Int32.MinValue asks Update to
        ''' write NULL.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, _
                ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
                IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, _
                HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
                FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As System.Nullable(Of Integer)
            Get
                Return Me._LastModifiedBy
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._LastModifiedBy = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the same NULL rules as CreatedOn in both Insert and Update.
        ''' </summary>
        <AdDbColumnInfo(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, _
                ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, _
                IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, _
                HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, _
                FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As System.Nullable(Of DateTime)
            Get
                Return Me._LastModifiedOn
            End Get
            Set(ByVal value As System.Nullable(Of DateTime))
                Me._LastModifiedOn = value
            End Set
        End Property

#End Region

    End Class

End Namespace
