' Stand-in for the maker's library dllLihe_cj: the rules on groups and the sign-in text, and the
' SQL value lists built from a DataRow.
Public Class DatumDea_
    Private Const conSep As String = "~,~"

    Private Shared Function z_IsAdminGroup(ByVal cGroupId As String) As Boolean
        Return cGroupId = "Unlimited" OrElse cGroupId = "_0123456789"
    End Function

    ''' <summary>The administrator groups have full access, any other group may write.</summary>
    Public Shared Function z_GroupIdToXxkQx(ByVal cGroupId As String) As Enums.XxkAccessQx
        Return If(z_IsAdminGroup(cGroupId), Enums.XxkAccessQx.QwXxkAccess, Enums.XxkAccessQx.Write)
    End Function

    ''' <summary>The administrator groups have the highest project right, any other group -1.</summary>
    Public Shared Function z_GroupIdToXmQx(ByVal cGroupId As String) As Enums.XmAccessQx
        Return If(z_IsAdminGroup(cGroupId), Enums.XmAccessQx.改Wj, CType(-1, Enums.XmAccessQx))
    End Function

    ''' <summary>Splits "user~,~password~,~n" into the user and the password.</summary>
    Public Shared Sub z_SplitXxkMm(ByVal cMm As String, ByRef cYhmc As String, ByRef cPw As String)
        cYhmc = z_SplitXxkMm(cMm, 1)
        cPw = z_SplitXxkMm(cMm, 2)
    End Sub

    ''' <summary>Part n (1-based) of "user~,~password~,~n", "" where there is none.</summary>
    Public Shared Function z_SplitXxkMm(ByVal cMm As String, ByVal n As Integer) As String
        Dim aPart() As String = cMm.Split(New String() {conSep}, StringSplitOptions.None)
        Return If(n >= 1 AndAlso n <= aPart.Length, aPart(n - 1), "")
    End Function
End Class

Public Class DataBase
    ''' <summary>"Col='v', Col2=2" for each column whose value changed, leaving out those in cExpe
    ''' (",Col3,").</summary>
    Public Shared Function UpdateFdValExpe(ByVal oRow As DataRow, ByVal cExpe As String) As String
        Dim aSet As New List(Of String)
        For Each oCol As DataColumn In z_Columns(oRow, cExpe)
            If Not oRow(oCol, DataRowVersion.Current).Equals(oRow(oCol, DataRowVersion.Original)) Then
                aSet.Add(oCol.ColumnName & "=" & z_SqlVal(oRow(oCol)))
            End If
        Next
        Return String.Join(", ", aSet)
    End Function

    ''' <summary>"(Col, Col2) values ('v', 2)" for every column but those in cExpe.</summary>
    Public Shared Function InsertFdValExpe(ByVal oRow As DataRow, ByVal cExpe As String) As String
        Dim aCol As List(Of DataColumn) = z_Columns(oRow, cExpe)
        Return "(" & String.Join(", ", aCol.Select(Function(c) c.ColumnName)) & ") values (" &
            String.Join(", ", aCol.Select(Function(c) z_SqlVal(oRow(c)))) & ")"
    End Function

    Private Shared Function z_Columns(ByVal oRow As DataRow, ByVal cExpe As String) As List(Of DataColumn)
        Return oRow.Table.Columns.Cast(Of DataColumn)().Where(
            Function(c) cExpe.IndexOf("," & c.ColumnName & ",", StringComparison.OrdinalIgnoreCase) < 0).ToList()
    End Function

    ''' <summary>A value as an SQL literal: text quoted, numbers plain, Boolean 1/0, DBNull NULL.</summary>
    Private Shared Function z_SqlVal(ByVal oVal As Object) As String
        Select Case Convert.GetTypeCode(oVal)
            Case TypeCode.DBNull, TypeCode.Empty
                Return "NULL"
            Case TypeCode.Boolean
                Return If(CBool(oVal), "1", "0")
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                 TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                Return Convert.ToString(oVal, Globalization.CultureInfo.InvariantCulture)
            Case Else
                Return "'" & Convert.ToString(oVal, Globalization.CultureInfo.InvariantCulture).Replace("'", "''") & "'"
        End Select
    End Function
End Class
