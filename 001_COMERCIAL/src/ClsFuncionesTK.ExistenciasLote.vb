' Builds per-lot stock for one product. It reads stock-affecting document movements, hidden
' transfer movements and shipment rows, tags them, and reduces them to one row per lot. Queries
' use the AdminPAQ tables when OdbConnection.sTipoSistema is "AdminPAQ" and the other schema
' otherwise, with aliases giving both the same column names. The combined table is split into
' transfer and shipment buckets. Transfer quantities are summed by trimmed lot, and shipment
' quantities are then subtracted from the matching lot. Optional steps drop zero-quantity lots and
' fill CRAZONSO01 from a document found through the lot's leading number.
Partial Public Class ClsFuncionesTK
    Public Function ExistenciasLote(ByRef Cidprodu01B As Integer, ByRef SFiltroAlm As String, ByRef LotesCeroB As Byte, ByVal RequiereCliB As Byte, ByVal LoteEspecifico As String) As DataTable
        Dim Dtst, DtsInv, DtsEmb As New DataTable
        Dim IdDocumDe As Integer
        Dim Sfolio As String
        Dim STraspasoE, SnumDocumO, SsalidaTodas As String
        Dim ILote As String
        Dim dCantM As Double
        Dim IalmacenM As Integer
        Dim dCantModi As Double
        Dim dCant As Double
        Dim BanExiste As Byte
        Dim IIN As Double
        Dim I As Integer
        Dim sRazonSocial As String
        Dim SLoteSql As String

        'Cidmovim01  Idmovimiento
        'Cidmovto02  IdOrigen
        '33 Embarques
        '32 Traspasos
        'Cidddocum02  Campo documento de
        '----------------Buscamos los conceptos que son exacto N
        STraspasoE = Trim(ICLSdevuelveDts.DevuelveValor("Clave", "tblconceptostk", "Where ident=" & PuestoAworkLinks.Lote_Lik & " and CtipoDoc=" & PuestoAworkLinks.Nota_N_Link, "S")) ' Traspasos
        ' Both concept codes are trimmed and then excluded, together with concept id 3, from the
        ' document-movement queries. SFiltroAlm is pasted verbatim into each WHERE, so it must be
        ' a complete SQL condition that is valid in every query it reaches.
        SsalidaTodas = Trim(ICLSdevuelveDts.DevuelveValor("Clave", "tblconceptostk", "Where ident=" & PuestoAworkLinks.FactVenta_F_Link & " and CtipoDoc=" & PuestoAworkLinks.Devol_venta_Link, "S")) 'Salidas.
        ' An empty LoteEspecifico loads every lot of the product; any other value restricts each
        ' of the three queries to rows whose trimmed lot equals it.
        If LoteEspecifico = "" Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Dtst = ICLSdevuelveDts.DevuelveDTS("TRIM(UPPER(M10.CTEXTOEX02)) AS CTEXTOEX02, M10.CUNIDADES, M8.CRAZONSO01, M8.CIDCONCE01, M8.CIDDOCUM01, M10.CIDMOVIM01, M10.CIDMOVTO02, M5.CIDPRODU01, M5.CNOMBREP01, M5.CCODIGOP01, M8.CFECHA, M8.CSERIEDO01, M8.CFOLIO, M6.CNOMBREC01, M10.CIDALMACEN, M10.CMOVTOOC01, M10.CIDMOVTO01, M10.CAFECTAE01, M8.CIDDOCUM02, M6.CCODIGOC01",
             "MGW10010 M10 LEFT JOIN MGW10008 M8 ON M10.CIDDOCUM01=M8.CIDDOCUM01 AND M8.CCANCELADO=0 INNER JOIN MGW10006 M6 ON M8.CIDCONCE01=M6.CIDCONCE01 INNER JOIN MGW10005 M5 ON M10.cidprodu01=M5.cidprodu01 AND M5.CTIPOPRO01=1 AND M5.cidprodu01=" & Cidprodu01B,
                    " WHERE (M10.CAFECTAE01=1 OR M10.CAFECTAE01=2) AND " & SFiltroAlm & " AND (M8.CIDCONCE01!=3 AND (alltrim(M6.CCODIGOC01)!='" & STraspasoE & "' and " &
                    "alltrim(M6.CCODIGOC01)!='" & SsalidaTodas & "')) ORDER BY M8.CIDDOCUM02 ASC", 0).Tables(0)
            Else
                ' The aliases rename this schema's columns to the AdminPAQ short names
                ' (CTEXTOEXTRA2 to CTEXTOEX02, and so on), so the merging code below reads one set
                ' of names whichever system is in use.
                Dtst = ICLSdevuelveDts.DevuelveDTS("RTRIM(LTRIM(UPPER(M10.CTEXTOEXTRA2))) AS CTEXTOEX02, M10.CUNIDADES, M8.CRAZONSOCIAL CRAZONSO01, M8.CIDCONCEPTODOCUMENTO CIDCONCE01, M8.CIDDOCUMENTO CIDDOCUM01, M10.CIDMOVIMIENTO CIDMOVIM01, M10.CIDMOVTOORIGEN CIDMOVTO02, M5.CIDPRODUCTO CIDPRODU01, M5.CNOMBREPRODUCTO CNOMBREP01, M5.CCODIGOPRODUCTO CCODIGOP01, M8.CFECHA, M8.CSERIEDOCUMENTO CSERIEDO01, M8.CFOLIO, M6.CNOMBRECONCEPTO  CNOMBREC01, M10.CIDALMACEN, M10.CMOVTOOCULTO CMOVTOOC01, M10.CMOVTOOCULTO CIDMOVTO01, M10.CAFECTAEXISTENCIA CAFECTAE01, M8.CIDDOCUMENTODE CIDDOCUM02, M6.CCODIGOCONCEPTO CCODIGOC01",
             "admMovimientos M10 LEFT JOIN admDocumentos M8 ON M10.CIDDOCUMENTO=M8.CIDDOCUMENTO AND M8.CCANCELADO=0 INNER JOIN admConceptos M6 ON M8.CIDCONCEPTODOCUMENTO=M6.CIDCONCEPTODOCUMENTO INNER JOIN admProductos M5 ON M10.CIDPRODUCTO=M5.CIDPRODUCTO AND M5.CTIPOPRODUCTO=1 AND M5.CIDPRODUCTO=" & Cidprodu01B,
                    "WHERE (M10.CAFECTAEXISTENCIA=1 OR M10.CAFECTAEXISTENCIA=2) AND " & SFiltroAlm & " AND (M8.CIDCONCEPTODOCUMENTO!=3 AND (Rtrim(LTRIM(M6.CCODIGOConcepto))!='" & STraspasoE & "' and Rtrim(LTRIM(M6.CCODIGOCONCEPTO))!='" &
                    SsalidaTodas & "')) ORDER BY M8.CIDDOCUMENTO ASC", 0).Tables(0)
            End If

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Hidden movements (CMOVTOOC01=1) are labelled TRASPASOS and given 32 in
                ' CIDDOCUM02; that constant is what routes them into the transfer bucket after the
                ' merge.
                DtsInv = ICLSdevuelveDts.DevuelveDTS("TRIM(UPPER(CTEXTOEX02)) AS CTEXTOEX02, CUNIDADES, CIDMOVIM01, CIDMOVTO02, CIDPRODU01, 'TRASPASOS' AS CNOMBREC01, CIDALMACEN, CMOVTOOC01, CIDMOVTO01, CAFECTAE01,  32 AS CIDDOCUM02", "mgw10010", "WHERE " & SFiltroAlm & " AND CMOVTOOC01=1 AND CIDPRODU01=" & Cidprodu01B, 0).Tables(0)
            Else
                DtsInv = ICLSdevuelveDts.DevuelveDTS("RTRIM(LTRIM(UPPER(CTEXTOEXTRA2))) AS CTEXTOEX02,CUNIDADES,CIDMOVIMIENTO,CIDMOVTOORIGEN CIDMOVTO02,CIDPRODUCTO CIDPRODU01,'TRASPASOS' AS CNOMBREC01,CIDALMACEN,CMOVTOOCULTO CMOVTOOC01,CIDMOVTOOWNER CIDMOVTO01,CAFECTAEXISTENCIA CAFECTAE01,32 AS CIDDOCUM02", "admMovimientos", "WHERE " & SFiltroAlm & " AND CMOVTOOCULTO=1" & " AND CIDPRODUCTO=" & Cidprodu01B, 0).Tables(0)
            End If

            ' Shipment rows get 33 in CIDDOCUM02, warehouse 0 and CAFECTAE01 2. In this branch
            ' SFiltroAlm is not applied to MOV_EMBARQUE; only the product id filters it.
            DtsEmb = ICLSdevuelveDts.DevuelveDTS("RTRIM(LTRIM(LOTE)) AS CTEXTOEX02, CANTIDAD AS CUNIDADES, MOVORIGEN AS CIDMOVIM01, CIDPRODU01, 'EMBARQUES' AS CNOMBREC01, 0 AS CIDALMACEN, FOLIO, 2 AS CAFECTAE01, 33 AS CIDDOCUM02",
             "MOV_EMBARQUE", " WHERE cidprodu01=" & Cidprodu01B, 6).Tables(0)
        Else 'CTEXTOEX02 = LoteEspecifico
            ' Doubling apostrophes keeps the lot inside the quoted SQL literals below: O'B becomes
            ' O''B.
            SLoteSql = Replace(LoteEspecifico, "'", "''")
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Dtst = ICLSdevuelveDts.DevuelveDTS("ALLTRIM(UPPER(M10.CTEXTOEX02)) AS CTEXTOEX02, M10.CUNIDADES,'' AS MOVIMIENTO, M8.CRAZONSO01, M8.CIDCONCE01, M8.CIDDOCUM01, M10.CIDMOVIM01, M10.CIDMOVTO02, M5.CIDPRODU01, M5.CNOMBREP01, M5.CCODIGOP01, M8.CFECHA, M8.CSERIEDO01, M8.CFOLIO, M6.CNOMBREC01, M10.CIDALMACEN, M10.CMOVTOOC01, M10.CIDMOVTO01, M10.CAFECTAE01, M8.CIDDOCUM02, M6.CCODIGOC01",
                    "MGW10010 M10 LEFT JOIN MGW10008 M8 ON M10.CIDDOCUM01=M8.CIDDOCUM01 AND M8.CCANCELADO=0 INNER JOIN MGW10006 M6 ON M8.CIDCONCE01=M6.CIDCONCE01 INNER JOIN MGW10005 M5 ON M10.cidprodu01=M5.cidprodu01 AND M5.CTIPOPRO01=1 AND M5.cidprodu01=" & Cidprodu01B,
                    " WHERE alltrim(M10.CTEXTOEX02)='" & SLoteSql & "' AND (M10.CAFECTAE01=1 OR M10.CAFECTAE01=2) AND " & SFiltroAlm & " AND (M8.CIDCONCE01!=3 AND (alltrim(M6.CCODIGOC01)!='" & STraspasoE & "' and alltrim(M6.CCODIGOC01)!='" &
                    SsalidaTodas & "')) ORDER BY M8.CIDDOCUM02 ASC", 0).Tables(0)
            Else
                Dtst = ICLSdevuelveDts.DevuelveDTS("RTRIM(LTRIM(UPPER(M10.CTEXTOEXTRA2))) AS CTEXTOEX02, M10.CUNIDADES,'' AS MOVIMIENTO, M8.CRAZONSOCIAL CRAZONSO01,M8.CIDCONCEPTODOCUMENTO CIDCONCE01,M8.CIDDOCUMENTO CIDDOCUM01,M10.CIDMOVIMIENTO CIDMOVIM01, M10.CIDMOVTOORIGEN CIDMOVTO02,M5.CIDPRODUCTO CIDPRODU01,M5.CNOMBREPRODUCTO CNOMBREP01, M5.CCODIGOPRODUCTO CCODIGOP01, M8.CFECHA, M8.CSERIEDOCUMENTO CSERIEDO01, M8.CFOLIO, M6.CNOMBRECONCEPTO CNOMBREC01, M10.CIDALMACEN, M10.CMOVTOOCULTO CMOVTOOC01, M10.CMOVTOOCULTO CIDMOVTO01, M10.CAFECTAEXISTENCIA CAFECTAE01, M8.CIDDOCUMENTODE CIDDOCUM02, M6.CCODIGOCONCEPTO CCODIGOC01",
                    "admMovimientos M10 LEFT JOIN admDocumentos M8 ON M10.CIDDOCUMENTO=M8.CIDDOCUMENTO AND M8.CCANCELADO=0 INNER JOIN admConceptos M6 ON M8.CIDCONCEPTODOCUMENTO=M6.CIDCONCEPTODOCUMENTO INNER JOIN admProductos M5 ON M10.CIDPRODUCTO=M5.CIDPRODUCTO AND M5.CTIPOPRODUCTO=1 AND M5.CIDPRODUCTO=" & Cidprodu01B,
                    "WHERE Rtrim(LTRIM(M10.CTEXTOEXTRA2))='" & SLoteSql & "' AND (M10.CAFECTAEXISTENCIA=1 OR M10.CAFECTAEXISTENCIA=2) AND " & SFiltroAlm & " AND (M8.CIDCONCEPTODOCUMENTO!=3 AND (Rtrim(LTRIM(M6.CCODIGOCONCEPTO))!='" & STraspasoE & "' and Rtrim(LTRIM(M6.CCODIGOCONCEPTO))!='" &
                    SsalidaTodas & "')) ORDER BY M8.CIDDOCUMENTODE ASC", 0).Tables(0)
            End If
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                DtsInv = ICLSdevuelveDts.DevuelveDTS("TRIM(UPPER(CTEXTOEX02)) AS CTEXTOEX02, CUNIDADES, CIDMOVIM01, CIDMOVTO02, CIDPRODU01, 'TRASPASOS' AS CNOMBREC01, CIDALMACEN, CMOVTOOC01, CIDMOVTO01, CAFECTAE01,  32 AS CIDDOCUM02", "mgw10010", "WHERE " & SFiltroAlm & " AND CMOVTOOC01=1 AND CIDPRODU01=" & Cidprodu01B & " AND alltrim(CTEXTOEX02)='" & SLoteSql & "'", 0).Tables(0)
            Else
                DtsInv = ICLSdevuelveDts.DevuelveDTS("RTRIM(LTRIM(UPPER(CTEXTOEXTRA2))) AS CTEXTOEX02,CUNIDADES,CIDMOVIMIENTO,CIDMOVTOORIGEN CIDMOVTO02,CIDPRODUCTO,'TRASPASOS' AS CNOMBREC01,CIDALMACEN,CMOVTOOCULTO CMOVTOOC01,CIDMOVTOOWNER CIDMOVTO01,CAFECTAEXISTENCIA CAFECTAE01,32 AS CIDDOCUM02", "admMovimientos", "WHERE " & SFiltroAlm & " AND CMOVTOOCULTO=1" & " AND CIDPRODUCTO=" & Cidprodu01B & " AND Rtrim(LTRIM(CTEXTOEXTRA2))='" & SLoteSql & "'", 0).Tables(0)
            End If

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
            DtsEmb = ICLSdevuelveDts.DevuelveDTS("TRIM(LOTE) AS CTEXTOEX02, CANTIDAD AS CUNIDADES, MOVORIGEN AS CIDMOVIM01, CIDPRODU01, 'EMBARQUES' AS CNOMBREC01, 0 AS CIDALMACEN, FOLIO, 2 AS CAFECTAE01, 33 AS CIDDOCUM02",
             "MOV_EMBARQUE", "WHERE " & SFiltroAlm & " AND CIDPRODU01=" & Cidprodu01B & " AND alltrim(LOTE)='" & SLoteSql & "'", 0).Tables(0)
            Else
                ' Here the product id and the lot travel as the @p0 and @p1 parameters; the lot is
                ' passed untrimmed and compared with the trimmed LOTE column.
                DtsEmb = ClsFuncionesTK.ConsultaParametros("SELECT RTRIM(LTRIM(LOTE)) AS CTEXTOEX02, CANTIDAD AS CUNIDADES, MOVORIGEN AS CIDMOVIM01, CIDPRODU01, 'EMBARQUES' AS CNOMBREC01, 0 AS CIDALMACEN, FOLIO, 2 AS CAFECTAE01, 33 AS CIDDOCUM02 " &
                    "FROM MOV_EMBARQUE WHERE " & SFiltroAlm & " AND CIDPRODU01=@p0 AND RTRIM(LTRIM(LOTE))=@p1", Cidprodu01B, LoteEspecifico)
            End If
        End If

        'combinamos los salidas con lo embarques
        For I = 0 To DtsInv.Rows.Count - 1
            ' Transfer and shipment rows are appended to the document rows so one loop can sort
            ' them all by their CIDDOCUM02 tag.
            Dtst.ImportRow(DtsInv.Rows(I))
        Next
        For IIN = 0 To DtsEmb.Rows.Count - 1
            Dtst.ImportRow(DtsEmb.Rows(IIN))
        Next

        DtsInv = New DataTable
        DtsEmb = New DataTable
        ' Clone copies only Dtst's columns, giving two empty tables with the merged schema to
        ' receive the split rows.
        DtsInv = Dtst.Clone
        DtsEmb = Dtst.Clone

        ' Rows with a non-blank lot go to DtsInv when tagged 32 and to DtsEmb when tagged 33;
        ' every row, whatever its tag, is then marked deleted.
        For Each Dtr As DataRow In Dtst.Rows
            IdDocumDe = Dtr("CIDDOCUM02") 'Id de documentoDe (2 o 4 factura o devolucion)
            Sfolio = Dtr("CTEXTOEX02") 'folio del moviemtno
            If Trim(Sfolio) <> "" Then
                If IdDocumDe = 32 Then 'Traspasos
                    DtsInv.ImportRow(Dtr) 'Entradas
                Else
                    If IdDocumDe = 33 Then ' Embarques
                        DtsEmb.ImportRow(Dtr) 'embarques salidas
                    End If
                End If
            End If
            Dtr.Delete()
        Next
        ' AcceptChanges removes the rows marked deleted, so Dtst is empty here and is rebuilt
        ' below from transfer totals only. Rows from the document query reach the result only if
        ' their CIDDOCUM02 is 32 or 33.
        Dtst.AcceptChanges() '(combinada solo salidas)

        'los traspasos en almacenMENOS los inciales,pues ellos no generan movimientos
        'asi es que se meten directamente como entardas al Dtsinv
        For Each Dtrt As DataRow In DtsInv.Rows
            SnumDocumO = Trim(Dtrt("CTEXTOEX02")) 'Documento del movmto.
            dCantM = Dtrt("CUNIDADES") 'Cant del movto.
            IalmacenM = Dtrt("cidalmacen") 'Almacen del movimiento
            ' The first transfer row enters Dtst unchanged; later ones are merged by lot.
            If Dtst.Rows.Count = 0 Then
                Dtst.ImportRow(Dtrt)
            Else
                ' BanExiste stays 1 when no row with the same trimmed lot exists, and in that case
                ' the transfer row is added as a new lot.
                BanExiste = 1
                For Each Dtr As DataRow In Dtst.Rows
                    ILote = Trim(Dtr("CTEXTOEX02")) 'Documento Origen
                    dCantModi = Trim(Dtr("CUNIDADES")) 'Cantidad del movimiento o entrads
                    IalmacenM = Dtr("Cidalmacen") 'almacen del movmto
                    If ILote = SnumDocumO Then
                        ' Quantities of the same lot accumulate: transfers of 5 and 3 for lot A
                        ' leave one row for A with 8. The warehouse is read but not compared, so
                        ' the same lot in two warehouses sums into one row.
                        Dtr("CUNIDADES") = dCantModi + dCantM
                        BanExiste = 0
                        Exit For
                    End If
                Next
                If BanExiste = 1 Then 'Si no encontro el detalle lo inserta una nueva entrada
                    Dtst.ImportRow(Dtrt)
                End If
            End If
        Next
        'checamos los embarques , no para cantidades sino para detalle de documento
        SnumDocumO = ""
        dCantM = 0
        IalmacenM = 10
        ' Shipments are matched to the rebuilt lot rows by trimmed lot, and each match reduces
        ' that lot's quantity.
        For Each Dtrt As DataRow In DtsEmb.Rows
            SnumDocumO = Trim(Dtrt("CTEXTOEX02")) 'Documento del movmto.
            dCantM = Dtrt("CUNIDADES")
            IalmacenM = Dtrt("cidalmacen")
            If Dtst.Rows.Count = 0 Then
                Dtst.ImportRow(Dtrt)
            Else
                dCant = 0
                ' BanExiste 2 means no lot row matched this shipment; 4 means one did.
                BanExiste = 2 'Sin registar embarque.
                For Each Dtr As DataRow In Dtst.Rows
                    ILote = Trim(Dtr("CTEXTOEX02")) 'Documento Origen
                    dCant = Trim(Dtr("CUNIDADES")) 'Cantidad del movimiento o entrads
                    IalmacenM = Dtr("Cidalmacen") 'almacen del movmto
                    If ILote = SnumDocumO Then
                        ' With lot A at 8 and a shipment of 3, A becomes 5; a shipment larger than
                        ' the total leaves a negative quantity.
                        Dtr("CUNIDADES") = dCant - dCantM 'Restamos las salidas.
                        BanExiste = 4
                        Exit For
                    End If
                Next
                If BanExiste = 2 Then
                    ' One message is shown for each shipment whose lot has no entry, and that
                    ' shipment's quantity is not applied anywhere.
                    MessageBox.Show("Movimiento de salida sin Entradas")
                    dCantM = 0
                    ILote = ""
                End If
            End If
        Next

        ' Only rows equal to zero are removed; negative balances from excess shipments stay in the
        ' result.
        If LotesCeroB = 0 Then 'elimina lotes en ceqro
            For Each Dtr As DataRow In Dtst.Rows
                IIN = Dtr("CUNIDADES")
                If IIN = 0 Then
                    Dtr.Delete()
                End If
            Next
        End If
        ' Purges the rows deleted above; without it, deleted rows would remain in Rows and reading
        ' their fields would throw.
        Dtst.AcceptChanges()
        ' When RequiereCliB is 1, each lot's customer name is looked up and written to CRAZONSO01.
        If RequiereCliB = 1 Then
            'busca razon socil
            Dim numDocorne As Integer
            Dim iLu As Integer
            For Each DTR As DataRow In Dtst.Rows
                iLu = Len(Trim(DTR("CTEXTOEX02")))
                SnumDocumO = DTR("CTEXTOEX02")
                ' The folio is the run of digits at the start of the text before the first hyphen:
                ' lot 1234-B gives 1234. A lot with no hyphen makes Mid receive a length of -1,
                ' and one without leading digits gives CInt an empty match; both throw.
                numDocorne = CInt(System.Text.RegularExpressions.Regex.Match(Mid(Trim(DTR("CTEXTOEX02")), 1, SnumDocumO.IndexOf("-")), "^\d+").Value)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The folio is matched against documents of concept id 2 in the system's
                    ' document table.
                    sRazonSocial = ICLSdevuelveDts.DevuelveValor("CRAZONSO01", "mgw10008", " Where CIDCONCE01=2 and cFolio=" & CStr(numDocorne), "S")
                Else
                    sRazonSocial = ICLSdevuelveDts.DevuelveValor("CRAZONSOCIAL", "admDocumentos", " Where CIDCONCEPTODOCUMENTO=2 and cFolio=" & CStr(numDocorne), "S")
                End If
                ' When the lookup returns the text NULL, it is replaced by a note asking to check
                ' earlier periods.
                If sRazonSocial = "NULL" Then
                    sRazonSocial = " =>  - Revisar periodos anteriores <= "
                End If
                DTR("CRAZONSO01") = Trim(sRazonSocial)
            Next
        End If

        ' The result holds one row per lot with the Dtst column set; CUNIDADES is the transfer
        ' total minus matched shipments.
        ExistenciasLote = Dtst
    End Function

End Class
