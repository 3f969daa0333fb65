Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common

Namespace Model
    ''' <summary>
    ''' Data holder for one c_WeakerSection row, filled by c_WeakerSectionDalc.BuildList and read by
    ''' its Insert, Update and Delete. Every column is a Nullable value or a String, so "no value"
    ''' can be told apart from a real value. Update relies on this to skip unset columns.
    ''' </summary>
    Public Class c_WeakerSection
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets all six backing fields at once. Passing Nothing for a column leaves it without a
        ''' value, which Update reads as "do not change this column".
        ''' </summary>
        Public Sub New(ByVal weakersectionid As Nullable(Of Integer), ByVal weakersectionname As String, ByVal createdby As Nullable(Of Integer), ByVal createdon As Nullable(Of Date), ByVal lastmodifiedby As Nullable(Of Integer), ByVal lastmodifiedon As Nullable(Of Date))
            _WeakerSectionId = weakersectionid
            _WeakerSectionName = weakersectionname
            _CreatedBy = createdby
            _CreatedOn = createdon
            _LastModifiedBy = lastmodifiedby
            _LastModifiedOn = lastmodifiedon
        End Sub
        Dim _WeakerSectionId As Nullable(Of Integer)
        ''' <summary>
        ''' The attribute marks this column as identity, auto-increment, primary key and read-only,
        ''' which matches Insert leaving it out and reading it back. The property still has a setter
        ''' because BuildList and ToListOfObjects assign it.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="WeakerSectionId", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=True, IsAutoIncrement:=True, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=True, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=True, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property WeakerSectionId() As Nullable(Of Integer)
            Get
                Return _WeakerSectionId
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _WeakerSectionId = value
            End Set
        End Property
        Dim _WeakerSectionName As String
        ''' <summary>
        ''' The attribute records a size of 100 and AllowDbNull False for the name column. The
        ''' setter checks neither, and Insert sends NULL for a Nothing name.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.String, ColumnDescription:="", ColumnName:="WeakerSectionName", ColumnOrdinal:=0, ColumnSize:=100, IsUnique:=False, IsKey:=False, AllowDbNull:=False, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(String), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=255, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlString), CoreDbType:="varchar")> _
        Public Overridable Property WeakerSectionName() As String
            Get
                Return _WeakerSectionName
            End Get
            Set(ByVal value As String)
                _WeakerSectionName = value
            End Set
        End Property
        Dim _CreatedBy As Nullable(Of Integer)
        ''' <summary>
        ''' The attribute allows NULL for this column. Update writes NULL when the value is
        ''' Int32.MinValue, and LastModifiedBy follows the same rule.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="CreatedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property CreatedBy() As Nullable(Of Integer)
            Get
                Return _CreatedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _CreatedBy = value
            End Set
        End Property
        Dim _CreatedOn As Nullable(Of DateTime)
        ''' <summary>
        ''' The attribute records a datetime column with precision 23 and scale 3. DateTime.MinValue
        ''' here is sent as NULL by Insert and Update instead of being stored, and LastModifiedOn is
        ''' handled the same way.
        ''' </summary>
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="CreatedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property CreatedOn() As Nullable(Of DateTime)
            Get
                Return _CreatedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _CreatedOn = value
            End Set
        End Property
        Dim _LastModifiedBy As Nullable(Of Integer)
        <AdDbColumnInfoAttribute(DbType:=DbType.Int32, ColumnDescription:="", ColumnName:="LastModifiedBy", ColumnOrdinal:=0, ColumnSize:=4, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(Integer), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=10, NumericScale:=255, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlInt32), CoreDbType:="int")> _
        Public Overridable Property LastModifiedBy() As Nullable(Of Integer)
            Get
                Return _LastModifiedBy
            End Get
            Set(ByVal value As Nullable(Of Integer))
                _LastModifiedBy = value
            End Set
        End Property
        Dim _LastModifiedOn As Nullable(Of DateTime)
        <AdDbColumnInfoAttribute(DbType:=DbType.DateTime, ColumnDescription:="", ColumnName:="LastModifiedOn", ColumnOrdinal:=0, ColumnSize:=8, IsUnique:=False, IsKey:=False, AllowDbNull:=True, IsIdentity:=False, IsAutoIncrement:=False, DataTypeName:=Nothing, DataType:=GetType(DateTime), IsPrimaryKey:=False, HasDefaultValue:=False, DefaultValue:=Nothing, IsReadOnly:=False, IsForeignKey:=False, FkColumnName:=Nothing, FkTableName:=Nothing, NumericPrecision:=23, NumericScale:=3, ProviderSpecificDataType:=GetType(Global.System.Data.SqlTypes.SqlDateTime), CoreDbType:="datetime")> _
        Public Overridable Property LastModifiedOn() As Nullable(Of DateTime)
            Get
                Return _LastModifiedOn
            End Get
            Set(ByVal value As Nullable(Of DateTime))
                _LastModifiedOn = value
            End Set
        End Property


    End Class

End Namespace
