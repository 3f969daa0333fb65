Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model


Namespace DataAccessLayer
	Partial Public Class psd_SSAnalysisDalc

		''' <summary>
		''' Builds one psd_SSAnalysis per row by matching each public property to the column with
		''' the same name, so the table needs a column for every property or the row lookup throws.
		''' An empty table gives Nothing, not an empty list, so callers must check for Nothing
		''' before using the result.
		''' </summary>
		Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of psd_SSAnalysis)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			Dim psd_ssanalysisList As List(Of psd_SSAnalysis) = New List(Of psd_SSAnalysis)()

      Dim psd_ssanalysis As psd_SSAnalysis = New psd_SSAnalysis()
      ' The property list is read once from a throwaway instance and then reused for every row.
      Dim properties() As PropertyInfo = psd_ssanalysis.[GetType]().GetProperties()
      Dim dr As DataRow

			For i As Integer = 0 To dt.Rows.Count - 1
        dr = dt.Rows(i)

        psd_ssanalysis = New psd_SSAnalysis()

        For Each pi As PropertyInfo In properties
          ' DBNull cells become Nothing, leaving nullable properties unset. Any other value is
          ' passed as it is, so the column's type must match the property's type.
          If dr(pi.Name) Is DBNull.Value Then
            pi.SetValue(psd_ssanalysis, Nothing, Nothing)
          Else
            pi.SetValue(psd_ssanalysis, dr(pi.Name), Nothing)
          End If
        Next

				psd_ssanalysisList.Add(psd_ssanalysis)
			Next

			psd_ssanalysis = Nothing
			properties = Nothing

			Return psd_ssanalysisList
		End Function


		''' <summary>
		''' Does the reverse of ToListOfObjects: one column per property of the first item, one row
		''' per item, and Nothing stored as DBNull. An empty list gives Nothing.
		''' </summary>
		Public Shared Function ToDataTable(ByVal psd_ssanalysisList As List(Of psd_SSAnalysis)) As DataTable
			If psd_ssanalysisList.Count = 0 Then
				Return Nothing
			End If

      Dim properties() As PropertyInfo = psd_ssanalysisList(0).[GetType]().GetProperties()
      Dim table As DataTable = New DataTable()
      Dim dr As DataRow

			Dim i As Integer = 0
			While i < properties.Length
				Dim [property] As PropertyInfo = properties(i)
				' A DataColumn cannot take a Nullable type, so the inner type name is cut from the
				' type's text. For example, "System.Nullable`1[System.Int32]" becomes
				' "System.Int32". GetType is called with throwOnError False and ignoreCase True.
				If [property].PropertyType.IsGenericType Then
					table.Columns.Add(New System.Data.DataColumn([property].Name, System.Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
				Else
					table.Columns.Add(New System.Data.DataColumn([property].Name, [property].PropertyType))
				End If
				i = i + 1
			End While

			i = 0
			While i < psd_ssanalysisList.Count
        Dim psd_ssanalysis As psd_SSAnalysis = psd_ssanalysisList(i)
        dr = table.NewRow()
				For Each [property] As PropertyInfo In properties
					If [property].GetValue(psd_ssanalysis, Nothing) Is Nothing Then
						dr([property].Name) = DBNull.Value
					Else
            dr([property].Name) = [property].GetValue(psd_ssanalysis, Nothing)
					End If
				Next
				table.Rows.Add(dr)
				i = i + 1
			End While

			dr = Nothing
			properties = Nothing

			Return table
		End Function

	End Class
End Namespace
