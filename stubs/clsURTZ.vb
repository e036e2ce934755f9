'------------------------------------------------------------------------------
' Stand-in for the suite's sales table class (売上: URTZM slip lines, URTZT slip
' totals) on PostgreSQL: the already-registered slip lookup and the insert of
' one slip in one transaction.
'------------------------------------------------------------------------------
Imports Npgsql

Namespace clsURTZ

    ''' <summary>Slip key.</summary>
    Public Structure udtURTZ_KEY
        Public intKAISYA As Integer
        Public intS_DATE As Integer
        Public intTENPO As Integer
        Public intREGNO As Integer
        Public intKUBN As Integer
        Public lngKYAKU As Long
        Public lngCCD As Long
        Public intDDATE As Integer
        Public intDENP As Integer
    End Structure

    ''' <summary>One slip line (URTZM).</summary>
    Public Structure udtURTZM
        Public intGYO As Integer
        Public lngJAN As Long
        Public lngTANTO As Long
        Public intSIIRE As Integer
        Public intMAKER As Integer
        Public intBUMON As Integer
        Public intMIX As Integer
        Public intITAK As Integer
        Public intTOKUBAI As Integer
        Public intTAXKUBN As Integer
        Public decKOSU As Decimal
        Public decDKIN As Decimal
        Public decDKINS As Decimal
        Public decUKIN As Decimal
        Public decUKINS As Decimal
        Public decURKIN As Decimal
        Public decURKINS As Decimal
        Public decDKEI As Decimal
        Public decDKEIS As Decimal
        Public decUKEI As Decimal
        Public decUKEIS As Decimal
        Public decURKEI As Decimal
        Public decURKEIS As Decimal
        Public intNKUBN As Integer
        Public decNEBK As Decimal
        Public decNEBKS As Decimal
        Public decSKEIANBN As Decimal
        Public decMIXANBN As Decimal
        Public decTAXANBN As Decimal
        Public strHINBAN As String
        Public intCOLONO As Integer
        Public intSIZENO As Integer
        Public intKISETU As Integer
        Public strCOLOR As String
        Public strSSIZE As String
    End Structure

    ''' <summary>The slip total (URTZT).</summary>
    Public Structure udtURTZT
        Public udtKEY As udtURTZ_KEY
        Public lngTANTO As Long
        Public intKYKSO As Integer
        Public intKYKSO1 As Integer
        Public intUTIME As Integer
        Public intGYOSU As Integer
        Public decKOSU As Decimal
        Public decURKEIS As Decimal
        Public decNEBK As Decimal
        Public decSTAX_ALL As Decimal
        Public decUTAX_ALL As Decimal
        Public decHTAX_ALL As Decimal
        Public decSTAX As Decimal
        Public decUTAX As Decimal
        Public decKEI() As Decimal      '計1～計10
    End Structure

    Public Class mclsURTZ
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKaisya As Integer
        Public mudtKey As udtURTZ_KEY
        Public mintMax As Integer
        Public mlngTANTO As Long
        Public mstrPGMID As String
        Public mintTNMTNO As Integer

        ''' <summary>Number of registered slips (mintMax) with the key of mudtKey.</summary>
        Public Function FncURTZT_Data_Get() As Boolean
            Try
                mintMax = CInt(Query(mcnnMate, "SELECT count(*) AS n FROM urtzt WHERE kaisya = @p0 AND sdate = @p1 AND tenpo = @p2 AND regno = @p3 AND kubn = @p4 AND denp = @p5",
                                     mintKaisya, mudtKey.intS_DATE, mudtKey.intTENPO, mudtKey.intREGNO, mudtKey.intKUBN, mudtKey.intDENP).Rows(0)("n"))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Writes one slip, its lines and its total, in one transaction.</summary>
        Public Function FncURTZ_Insert(ByVal udtM() As udtURTZM, ByVal udtT As udtURTZT) As Boolean
            Dim k As udtURTZ_KEY = udtT.udtKEY
            Using tx As NpgsqlTransaction = mcnnMate.BeginTransaction()
                Try
                    For Each m As udtURTZM In udtM
                        Insert(mcnnMate, tx, "urtzm",
                               "kaisya,sdate,tenpo,regno,kubn,denp,gyo,jan,tanto,siire,maker,bumon,mix,itak,tokubai,taxkubn,kosu,dkin,dkins,ukin,ukins,urkin,urkins,dkei,dkeis,ukei,ukeis,urkei,urkeis,nkubn,nebk,nebks,skeianbn,mixanbn,taxanbn,hinban,colono,sizeno,kisetu,color,ssize",
                               k.intKAISYA, k.intS_DATE, k.intTENPO, k.intREGNO, k.intKUBN, k.intDENP, m.intGYO, m.lngJAN, m.lngTANTO, m.intSIIRE, m.intMAKER, m.intBUMON, m.intMIX, m.intITAK, m.intTOKUBAI, m.intTAXKUBN,
                               m.decKOSU, m.decDKIN, m.decDKINS, m.decUKIN, m.decUKINS, m.decURKIN, m.decURKINS, m.decDKEI, m.decDKEIS, m.decUKEI, m.decUKEIS, m.decURKEI, m.decURKEIS,
                               m.intNKUBN, m.decNEBK, m.decNEBKS, m.decSKEIANBN, m.decMIXANBN, m.decTAXANBN, If(m.strHINBAN, ""), m.intCOLONO, m.intSIZENO, m.intKISETU, If(m.strCOLOR, ""), If(m.strSSIZE, ""))
                    Next
                    Dim kei() As Decimal = udtT.decKEI
                    Insert(mcnnMate, tx, "urtzt",
                           "kaisya,sdate,tenpo,regno,kubn,denp,kyaku,ccd,ddate,tanto,kykso,kykso1,utime,gyosu,kosu,urkeis,nebk,stax_all,utax_all,htax_all,stax,utax,kei1,kei2,kei3,kei4,kei5,kei6,kei7,kei8,kei9,kei10,upd_tanto,pgmid,tnmtno",
                           k.intKAISYA, k.intS_DATE, k.intTENPO, k.intREGNO, k.intKUBN, k.intDENP, k.lngKYAKU, k.lngCCD, k.intDDATE, udtT.lngTANTO, udtT.intKYKSO, udtT.intKYKSO1, udtT.intUTIME, udtT.intGYOSU,
                           udtT.decKOSU, udtT.decURKEIS, udtT.decNEBK, udtT.decSTAX_ALL, udtT.decUTAX_ALL, udtT.decHTAX_ALL, udtT.decSTAX, udtT.decUTAX,
                           kei(0), kei(1), kei(2), kei(3), kei(4), kei(5), kei(6), kei(7), kei(8), kei(9), mlngTANTO, If(mstrPGMID, ""), mintTNMTNO)
                    tx.Commit()
                    Return True
                Catch ex As Exception
                    tx.Rollback()
                    clsCommDB.mclsCommDB.psbログ出力ERR_LOG(mstrPGMID, "売上登録エラー", ex)
                    Return False
                End Try
            End Using
        End Function
    End Class

End Namespace
