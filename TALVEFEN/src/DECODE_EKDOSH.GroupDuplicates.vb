Partial Module DECODE_EKDOSH

    ''' <summary>
    ''' The car covers' counterpart of Pyr_Kal_Omad_Has_Duplicates: True when two of the given cover
    ''' codes belong to the same nonzero group (KALYPSEIS.SKA_OMAD), which allows only one of them.
    ''' Group 0 means no group. A code with no KALYPSEIS row counts as group 0.
    ''' </summary>
    Public Function Car_Kal_Omad_Has_Duplicates(ByVal Kalypseis As Short()) As Boolean
        Dim i As Integer
        Dim CarKalArray(UBound(Kalypseis)) As Short

        For i = 0 To UBound(Kalypseis)
            Dim grp As Short = 0
            Call Find_Kalypsh_Details(Kalypseis(i), KAL_OMAD:=grp)
            CarKalArray(i) = grp
        Next i

        Car_Kal_Omad_Has_Duplicates = Omad_Has_Duplicates(CarKalArray)
    End Function

    ''' <summary>
    ''' The same check for discounts or surcharges of one branch: True when two of the given codes
    ''' belong to the same nonzero group (EKPTOS_EPIVAR.EKP_EPI_OMAD of the row with EKP_EPI_KEY and
    ''' EKP_EPI_KLAD_KEY = Klados). A code with no row counts as group 0.
    ''' </summary>
    Public Function EkpEpi_Omad_Has_Duplicates(ByVal EkpEpi As Short(), ByVal Klados As Short) As Boolean
        Dim i As Integer
        Dim EkpEpiArray(UBound(EkpEpi)) As Short
        Dim cmd As ADODB.Command
        Dim rs As ADODB.Recordset

        For i = 0 To UBound(EkpEpi)
            cmd = New ADODB.Command
            cmd.ActiveConnection = connSERVER
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            cmd.CommandText = "SELECT TOP 1 EKP_EPI_OMAD FROM EKPTOS_EPIVAR WHERE EKP_EPI_KEY = ? AND EKP_EPI_KLAD_KEY = ?"
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adSmallInt, ADODB.ParameterDirectionEnum.adParamInput, 2, EkpEpi(i)))
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adSmallInt, ADODB.ParameterDirectionEnum.adParamInput, 2, Klados))
            rs = New ADODB.Recordset
            rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
            rs.Open(cmd)
            If rs.EOF OrElse IsDBNull(rs.Fields("EKP_EPI_OMAD").Value) Then
                EkpEpiArray(i) = 0
            Else
                EkpEpiArray(i) = CShort(rs.Fields("EKP_EPI_OMAD").Value)
            End If
            rs.Close()
        Next i

        EkpEpi_Omad_Has_Duplicates = Omad_Has_Duplicates(EkpEpiArray)
    End Function

    ' True when a nonzero group number stands twice in Groups.
    Private Function Omad_Has_Duplicates(ByVal Groups As Short()) As Boolean
        Dim i, j As Integer
        For i = 0 To UBound(Groups)
            If Groups(i) <> 0 Then
                For j = i + 1 To UBound(Groups)
                    If Groups(j) = Groups(i) Then Return True
                Next j
            End If
        Next i
        Return False
    End Function

End Module
