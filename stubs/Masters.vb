'------------------------------------------------------------------------------
' Stand-ins for the suite's master classes (store, department, staff, supplier,
' system, maker, class, style number, names, product, tax, register, customer,
' mix). Each one queries the PostgreSQL tables of DB\schema.sql for real; only
' the members this program calls are here.
'------------------------------------------------------------------------------
Imports Npgsql

Namespace clsMaster
    ''' <summary>What the master classes with a key loader share: the connection, the common object,
    ''' the company and the query of the key columns.</summary>
    Public MustInherit Class mclsMaster
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKAISYA As Integer
        Private ReadOnly mstrKeySql As String

        Protected Sub New(ByVal strKeySql As String)
            mstrKeySql = strKeySql
        End Sub

        ''' <summary>Fills the key columns the caller added to dt with the company's rows.</summary>
        Public Function fncSQL_DataTable_Index_Get(ByVal dt As DataTable) As Boolean
            Return FillKeys(mcnnMate, dt, mstrKeySql, mintKAISYA)
        End Function
    End Class
End Namespace

Namespace clsTENPO
    Public Class mclsTENPO
        Inherits clsMaster.mclsMaster
        Public Sub New()
            MyBase.New("SELECT cd FROM tenpomf WHERE kaisya = @p0")
        End Sub
    End Class
End Namespace

Namespace clsBUMON
    Public Structure udtBUMON
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mintTAXNO As Integer
        Public mintSIRTAX As Integer
    End Structure

    Public Class mclsBUMON
        Inherits clsMaster.mclsMaster
        Public mudtBUMON(0) As udtBUMON

        Public Sub New()
            MyBase.New("SELECT cd FROM bumonmf WHERE kaisya = @p0")
        End Sub

        Public Sub sub部門_Clear_All()
            mudtBUMON = New udtBUMON(0) {}
        End Sub

        ''' <summary>Tax number and tax class of department mudtBUMON(0).mintCD.</summary>
        Public Function fnc部門_get() As Boolean
            Dim dt As DataTable = Query(mcnnMate, "SELECT taxno, sirtax FROM bumonmf WHERE kaisya = @p0 AND cd = @p1", mudtBUMON(0).mintKAISYA, mudtBUMON(0).mintCD)
            If dt.Rows.Count = 0 Then Return False
            mudtBUMON(0).mintTAXNO = CInt(dt.Rows(0)("taxno"))
            mudtBUMON(0).mintSIRTAX = CInt(dt.Rows(0)("sirtax"))
            Return True
        End Function
    End Class
End Namespace

Namespace clsTANTO
    Public Class mclsTANTO
        Inherits clsMaster.mclsMaster
        Public mlngCD As Long
        Public mstrTANTO_Name As String
        Public mintLevel As Integer
        Public mintPassWord As Integer

        Public Sub New()
            MyBase.New("SELECT cd FROM tantomf WHERE kaisya = @p0")
        End Sub

        ''' <summary>Name, level and password of staff mlngCD; False when there is none.</summary>
        Public Function fncTANTO_Check() As Boolean
            Dim dt As DataTable = Query(mcnnMate, "SELECT name, level, password FROM tantomf WHERE kaisya = @p0 AND cd = @p1", mintKAISYA, mlngCD)
            If dt.Rows.Count = 0 Then Return False
            mstrTANTO_Name = CStr(dt.Rows(0)("name"))
            mintLevel = CInt(dt.Rows(0)("level"))
            mintPassWord = CInt(dt.Rows(0)("password"))
            Return True
        End Function
    End Class
End Namespace

Namespace clsSIIRE
    Public Class mclsSIIRE
        Inherits clsMaster.mclsMaster
        Public Sub New()
            MyBase.New("SELECT cd FROM siiremf WHERE kaisya = @p0")
        End Sub
    End Class
End Namespace

Namespace clsSYSTM
    Public Structure udtSYSTM
        Public mintKAISYA As Integer
        Public mintHASU As Integer
        Public mintURDENGYO As Integer
    End Structure

    Public Class mclsSYSTM
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mudtSYSTM(0) As udtSYSTM

        Public Sub subシステム_Clear_All()
            mudtSYSTM = New udtSYSTM(0) {}
        End Sub

        ''' <summary>Rounding and slip line settings of company mudtSYSTM(0).mintKAISYA.</summary>
        Public Function fncシステム_get() As Boolean
            Dim dt As DataTable = Query(mcnnMate, "SELECT hasu, urdengyo FROM systm WHERE kaisya = @p0", mudtSYSTM(0).mintKAISYA)
            If dt.Rows.Count = 0 Then Return False
            mudtSYSTM(0).mintHASU = CInt(dt.Rows(0)("hasu"))
            mudtSYSTM(0).mintURDENGYO = CInt(dt.Rows(0)("urdengyo"))
            Return True
        End Function
    End Class
End Namespace

Namespace clsMAKER
    Public Class mclsMAKER
        Inherits clsMaster.mclsMaster
        Public Sub New()
            MyBase.New("SELECT cd FROM makermf WHERE kaisya = @p0")
        End Sub
    End Class
End Namespace

Namespace clsCLASS
    Public Class mclsCLASS
        Inherits clsMaster.mclsMaster
        Public Sub New()
            MyBase.New("SELECT cd FROM classmf WHERE kaisya = @p0")
        End Sub
    End Class
End Namespace

Namespace clsHINBAN
    Public Class mclsHINBAN
        Inherits clsMaster.mclsMaster
        Public Sub New()
            MyBase.New("SELECT maker, hinban FROM hinbanmf WHERE kaisya = @p0")
        End Sub
    End Class
End Namespace

Namespace clsSNAME
    Public Class mclsSNAME
        Inherits clsMaster.mclsMaster
        Public Sub New()
            MyBase.New("SELECT main, sub FROM snamemf WHERE kaisya = @p0")
        End Sub
    End Class
End Namespace

Namespace clsSYOHN
    Public Structure udtSYOHN
        Public mintKAISYA As Integer
        Public mintTENPO As Integer
        Public mlngCD As Long
        Public mdecDKIN As Decimal
        Public mdecDKINS As Decimal
        Public mdecUKIN As Decimal
        Public mdecUKINS As Decimal
        Public mlngTANTO As Long
        Public mintSIIRE As Integer
        Public mintMAKER As Integer
        Public mintBUMON As Integer
        Public mintITAK As Integer
        Public mstrHINBAN As String
        Public mintCOLONO As Integer
        Public mintSIZENO As Integer
        Public mintKISETU As Integer
        Public mstrCOLOR As String
        Public mstrSSIZE As String
        Public mintURITAX As Integer
    End Structure

    Public Class mclsSYOHN
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mbln有効(80) As Boolean
        Public mintKaisya As Integer
        Public mintTenpo As Integer
        Public mlngCd As Long
        Public mudtSYOHN(0) As udtSYOHN

        ''' <summary>True when product mlngCd is registered at store mintTenpo or at store 0.</summary>
        Public Function fncSyohn_Check() As Boolean
            Return Query(mcnnMate, "SELECT cd FROM syohnmf WHERE kaisya = @p0 AND tenpo IN (@p1, 0) AND cd = @p2", mintKaisya, mintTenpo, mlngCd).Rows.Count > 0
        End Function

        Public Sub sub商品_Clear_All()
            mudtSYOHN = New udtSYOHN(0) {}
        End Sub

        ''' <summary>Product mudtSYOHN(0).mlngCD at store mudtSYOHN(0).mintTENPO into mudtSYOHN(0).</summary>
        Public Function fnc商品_get() As Boolean
            Dim dt As DataTable = Query(mcnnMate, "SELECT * FROM syohnmf WHERE kaisya = @p0 AND tenpo = @p1 AND cd = @p2", mudtSYOHN(0).mintKAISYA, mudtSYOHN(0).mintTENPO, mudtSYOHN(0).mlngCD)
            If dt.Rows.Count = 0 Then Return False
            Dim dr As DataRow = dt.Rows(0)
            With mudtSYOHN(0)
                .mdecDKIN = CDec(dr("dkin"))
                .mdecDKINS = CDec(dr("dkins"))
                .mdecUKIN = CDec(dr("ukin"))
                .mdecUKINS = CDec(dr("ukins"))
                .mlngTANTO = CLng(dr("tanto"))
                .mintSIIRE = CInt(dr("siire"))
                .mintMAKER = CInt(dr("maker"))
                .mintBUMON = CInt(dr("bumon"))
                .mintITAK = CInt(dr("itak"))
                .mstrHINBAN = CStr(dr("hinban"))
                .mintCOLONO = CInt(dr("colono"))
                .mintSIZENO = CInt(dr("sizeno"))
                .mintKISETU = CInt(dr("kisetu"))
                .mstrCOLOR = CStr(dr("color"))
                .mstrSSIZE = CStr(dr("ssize"))
                .mintURITAX = CInt(dr("uritax"))
            End With
            Return True
        End Function
    End Class
End Namespace

Namespace clsTAXMF
    Public Class mclsTAXMF
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKAISYA As Integer
        Public mintCD As Integer
        Public mintZDATE As Integer
        Public mdecRITU1 As Decimal
        Public mdecRITU2 As Decimal

        ''' <summary>Rates of tax number mintCD: RITU1 before ZDATE, RITU2 from ZDATE on.</summary>
        Public Function fncTAXMF_Check() As Boolean
            Dim dt As DataTable = Query(mcnnMate, "SELECT zdate, ritu1, ritu2 FROM taxmf WHERE kaisya = @p0 AND cd = @p1", mintKAISYA, mintCD)
            If dt.Rows.Count = 0 Then Return False
            mintZDATE = CInt(dt.Rows(0)("zdate"))
            mdecRITU1 = CDec(dt.Rows(0)("ritu1"))
            mdecRITU2 = CDec(dt.Rows(0)("ritu2"))
            Return True
        End Function
    End Class
End Namespace

Namespace clsREGMF
    Public Class mclsREGMF
        Inherits clsMaster.mclsMaster
        Public Sub New()
            MyBase.New("SELECT tenpo, regno FROM regmf WHERE kaisya = @p0")
        End Sub
        Public Function FncREGMF_DataTable_Get_2(ByVal dt As DataTable) As Boolean
            Return fncSQL_DataTable_Index_Get(dt)
        End Function
    End Class
End Namespace

Namespace clsKMF
    Public Structure udtKMF
        Public mlngCD As Long
        Public mlngCCD As Long
    End Structure

    Public Class mclsKMF
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKaisya As Integer
        Public mlngCd As Long
        Public mudtKMF(0) As udtKMF

        ''' <summary>True when customer code mlngCd exists.</summary>
        Public Function fncKmf_Check() As Boolean
            Return Query(mcnnMate, "SELECT cd FROM kmf WHERE kaisya = @p0 AND cd = @p1", mintKaisya, mlngCd).Rows.Count > 0
        End Function

        ''' <summary>True when card code mlngCd belongs to a customer.</summary>
        Public Function fncKmf_Check2() As Boolean
            Return Query(mcnnMate, "SELECT cd FROM kmf WHERE kaisya = @p0 AND ccd = @p1", mintKaisya, mlngCd).Rows.Count > 0
        End Function

        ''' <summary>The customers holding card code lngCCD, into mudtKMF.</summary>
        Public Function fncGetByCCD(ByVal lngCCD As Long) As Boolean
            Dim dt As DataTable = Query(mcnnMate, "SELECT cd, ccd FROM kmf WHERE kaisya = @p0 AND ccd = @p1 ORDER BY cd", mintKaisya, lngCCD)
            If dt.Rows.Count = 0 Then Return False
            mudtKMF = New udtKMF(dt.Rows.Count - 1) {}
            For i As Integer = 0 To dt.Rows.Count - 1
                mudtKMF(i).mlngCD = CLng(dt.Rows(i)("cd"))
                mudtKMF(i).mlngCCD = CLng(dt.Rows(i)("ccd"))
            Next
            Return True
        End Function
    End Class
End Namespace

Namespace clsMIXMT
    Public Class mclsMIXMT
        Inherits clsMaster.mclsMaster
        Public Sub New()
            MyBase.New("SELECT tenpo, cd FROM mixmt WHERE kaisya = @p0")
        End Sub
    End Class
End Namespace
