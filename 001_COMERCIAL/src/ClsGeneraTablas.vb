' Copies the add-on's embedded table files, SQL creation scripts and report templates into place,
' then upgrades the stored schema step by step. GeneraTablasAdminPAQ writes .dbf and .FPT files
' into a data folder. GeneraTablaComercial asks existeTabla about each SQL Server table and hands
' the missing ones to operacion, and creaIndices depends on tables created there. verifica_datos
' reads tblActualiza, so the table pass, which refreshes that table, has to run first. It then
' compares each step's version with the number kept in tblconfiguraciontk and may finish with
' creaPartida.
Imports System.Data.OleDb
Imports System.Reflection
''' <summary>
''' Prepares the add-on's data store. Each step writes or creates only what is missing, except
''' tblActualiza, which is replaced on every run, so repeated calls leave existing data in place.
''' The helper instances are created with the class and shared by every method.
''' </summary>
Public Class ClsGeneraTablas
    Dim ICLSArchivo As New CLSArchivo
    ''' <summary>
    ''' Every schema change and data write in this class goes through operacion on this shared
    ''' instance. The one exception is the log rows creaPartida sends through mtoSeguimientoLog.
    ''' Statements reach operacion as complete SQL text, so any database context the text sets, such
    ''' as a leading USE, decides where they act.
    ''' </summary>
    Dim iClsManttoTablas As New ClsManttoTablas
    ''' <summary>
    ''' All reads in this class go through this instance. The code treats a DevuelveValor answer of
    ''' the text "NULL" as no matching row, and it reads DevuelveDTS results through Tables(0).
    ''' </summary>
    Dim iClsDevuelveDts As New CLSdevuelveDts
    ''' <summary>
    ''' Holds the folder last passed to GeneraTablasAdminPAQ. It stays Nothing on this instance
    ''' until that method has run once.
    ''' </summary>
    Dim StrRutaDatos As String
    ''' <summary>
    ''' The report templates live in the ReportesPRINOVIO folder under the startup path. The path is
    ''' fixed when the class is created and does not change per call.
    ''' </summary>
    Dim appPath As String = Application.StartupPath & "\ReportesPRINOVIO\"
    Dim StrRutaDatosAnt As String = StrRutaDatos
    ''' <summary>
    ''' existeTabla assigns this field on every call, replacing whatever it held before, so its
    ''' value always belongs to the most recent table check.
    ''' </summary>
    Dim OleDbConexion As OleDbConnection


    ''' <summary>
    ''' Makes sure ADMINRESP.dat in strCadRuta lists every file pattern of this add-on, appending
    ''' only the patterns not already there. The file must exist, because ReadAllLines throws
    ''' FileNotFoundException otherwise. A second run adds nothing, and existing lines, including
    ''' duplicates, stay as they are.
    ''' </summary>
    Sub GenereArchivoRespaldo(ByRef strCadRuta As String)

        ' Each entry is written verbatim as one line. The order here decides only the order in
        ' which missing entries are appended.
        Dim listaArchivos() As String = {
            "acumuladolotestk.*",
            "cat_sustitutos.*",
            "cat_unidades.*",
            "dias_no_laborales.dbf",
            "doc_embarque.*",
            "estruc_producto.*",
            "fecha_cliente.*",
            "grupos.*",
            "lista.*",
            "lista_v2.*",
            "listaprecio.*",
            "log_entregas_parciales.*",
            "log_estruc.*",
            "log_precios.*",
            "log_precios_v2.*",
            "log_reprograma.*",
            "mails.*",
            "maquinas.*",
            "moldeintegrador.*",
            "moldes.*",
            "moldes_maquina.*",
            "motivo_rep.*",
            "mov_embarque.*",
            "planea_produccion.dbf",
            "planeaseries.*",
            "procesos.*",
            "seguimiento.dbf",
            "seguimientolog.*",
            "seguiprod.*",
            "sustitucionmulti.*",
            "tbl00002tk.*",
            "tbl00003tk.*",
            "tbl00004tk.*",
            "tbl00005tk.*",
            "tblaccesostks.*",
            "tblConcepgastostks.*",
            "tblconceptostk.*",
            "tblconfiguraciontk.*",
            "tblcostosetks.*",
            "tblcostosgraltk.*",
            "tblcostunidmtks.*",
            "tbldetallecostostk.*",
            "tblmaxmintk.*",
            "tblsegcostoetks.*",
            "tblturnos.*",
            "tiempome.*",
            "tiempos_de_liberacion.*",
            "prinovioCaract_valor.*",
            "PrinovioCaracteristicas.*",
            "tksclienprod.*",
            "tksmenu.*",
            "PrinovioValorCaracteristicas.*",
            "transacciodocto.*",
            "transacciomovi.*",
            "unidad_conversion.*",
            "tblgextras.*",
            "tblmonext.*",
            "tblprorrateoop.*",
            "tblmovcostos.*",
            "tblcapamov.*",
            "tblReservado.*",
            "subproducto.*",
            "tblActualiza.*",
            "tblasignacion.*",
            "tbloperarios.*",
            "tblActividades.*",
            "tblMarbetes.*",
            "tblcapturaoper.*",
            "tblFormulas.*",
            "tblEtiqueta.*",
            "tblCupones.*",
            "tblMovExt.*",
            "tblcalendario.*",
            "tblDepartamentos.*",
            "tblConceptos_Improductivos.*",
            "tblBitacora_Cupones.*",
            "tblfactorserv.*",
            "tblDistribucion.*",
            "tblcostoclasif.*",
            "tblNombreFormula.*",
            "tblvalorformula.*",
            "tblplaneamov.*",
            "tblAsignaGto.*",
            "tblEstrucCaracteristicas.*",
            "tblFormulaDocto.*",
            "tblbitacora.*"}
        Dim strPatron As String = Nothing
        Dim filename As String = Nothing

        ' Holds every line of ADMINRESP.dat exactly as read, blank lines included. The file itself
        ' is not touched while this list is built.
        Dim arrAdmin As New ArrayList
        ' Collects the patterns still missing in listaArchivos order, which is also the order in
        ' which they are appended to the file.
        Dim arrAdminFaltan As New ArrayList
        Dim objWriter As System.IO.StreamWriter

        '/* Lee todos los archivos q hay en el respaldo del admin 
        '/* y los agraga al array arrAdmin 
        For Each linea As String In System.IO.File.ReadAllLines(strCadRuta & "\ADMINRESP.dat")
            arrAdmin.Add(linea)
        Next

        ' flag goes back to 0 for each pattern and becomes 1 on the first matching line. Duplicate
        ' lines in the file therefore need no special handling, because the inner loop stops at
        ' the first hit.
        Dim flag As Byte
        ' For example, if the file already holds "lista.*" but not "lista_v2.*", the first is
        ' skipped and the second goes into arrAdminFaltan. A second run then finds both patterns
        ' and appends nothing.
        For i = 0 To listaArchivos.Length - 1
            flag = 0
            For Each prod As Object In arrAdmin
                ' A pattern counts as present only when a whole line equals it. So "moldes.dbf" in
                ' the file does not cover "moldes.*", and a line with extra spaces counts as
                ' absent.
                If listaArchivos(i) = prod Then
                    flag = 1
                    Exit For
                End If
            Next
            ' Entries ending in ".*" cover every file that shares the table's base name, such as
            ' its .FPT memo file. The three entries ending in ".dbf" cover only that one file.
            If flag = 0 Then
                arrAdminFaltan.Add(listaArchivos(i))
            End If

        Next

        ' AppendText starts writing right after the last existing byte. The file is expected to
        ' end with a line break; otherwise the first appended pattern joins the last existing
        ' line.
        objWriter = System.IO.File.AppendText(strCadRuta & "\ADMINRESP.dat")
        For Each pro As Object In arrAdminFaltan
            ' WriteLine ends each pattern with Environment.NewLine. After any append the file
            ' therefore ends with a line break, and the next run's appends start on a fresh line.
            objWriter.WriteLine(pro)
        Next
        ' Close flushes the buffered text and releases the file. Until then the appended patterns
        ' may still sit in the writer's buffer rather than in ADMINRESP.dat.
        objWriter.Close()

    End Sub
    ''' <summary>
    ''' Writes each table file that is missing from StrCadRuta from its embedded copy. Existing
    ''' files keep their data and are left untouched. This also sets StrRutaDatos, which later calls
    ''' in this instance see. The folder must already exist.
    ''' </summary>
    Public Sub GeneraTablasAdminPAQ(ByVal StrCadRuta As String)
        ' One array variable is reused for every resource. Each assignment replaces the previous
        ' bytes just before Genera_Archivo writes them.
        Dim BytesArchivo() As Byte
        ' The field is set before any check, so every path below uses the same folder text, and so
        ' do later calls on this instance. Each file name begins with a backslash, so a folder
        ' passed with a trailing backslash yields a doubled separator in every path.
        StrRutaDatos = StrCadRuta
        ' Presence is judged by file name only, so an empty or damaged file counts as present and
        ' is not replaced.
        If (System.IO.File.Exists(StrRutaDatos & "\acumuladolotestk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.acumuladolotestk
            ' The target becomes StrRutaDatos & "\acumuladolotestk.dbf", the same text the check
            ' just tested. Genera_Archivo opens with FileMode.Create, but this branch is reached
            ' only when the name is absent, so nothing is truncated.
            Me.Genera_Archivo(StrRutaDatos, "\acumuladolotestk.dbf", BytesArchivo, "dbf")
        End If
        ' File.Exists also answers False when the path is invalid or the caller may not read it.
        ' In that case the write below is still attempted, and if it throws, the remaining checks
        ' in this method do not run.
        If (System.IO.File.Exists(StrRutaDatos & "\cat_sustitutos.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.cat_sustitutos
            Me.Genera_Archivo(StrRutaDatos, "\cat_sustitutos.dbf", BytesArchivo, "dbf")
        End If
        ' The blocks do not depend on one another, so their order matters only when a write fails.
        ' Files written earlier stay on disk, and the next call writes the rest, because each file
        ' is checked again.
        If (System.IO.File.Exists(StrRutaDatos & "\cat_unidades.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.cat_unidades
            Me.Genera_Archivo(StrRutaDatos, "\cat_unidades.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\dias_no_laborales.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.dias_no_laborales
            Me.Genera_Archivo(StrRutaDatos, "\dias_no_laborales.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\doc_embarque.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.doc_embarque
            Me.Genera_Archivo(StrRutaDatos, "\doc_embarque.dbf", BytesArchivo, "dbf")
        End If
        ' The .FPT file is checked separately from its .dbf. A table whose .dbf exists but whose
        ' .FPT is missing gets only the .FPT written.
        If (System.IO.File.Exists(StrRutaDatos & "\DOC_EMBARQUE.FPT") = True) Then
        Else
            ' The memo bytes come from their own resource, DOC_EMBARQUE1, which is separate from
            ' the doc_embarque resource used for the .dbf. The two are written independently.
            BytesArchivo = My.Resources.DOC_EMBARQUE1
            ' stipo "dbf" only tells Genera_Archivo to write under StrRutaDatos. The file
            ' extension comes entirely from the name string, so passing "dbf" for an .FPT file is
            ' what keeps it in the data folder.
            Me.Genera_Archivo(StrRutaDatos, "\DOC_EMBARQUE.FPT", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\estruc_producto.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.estruc_producto
            ' estruc_producto is also the table that creaIndices indexes on the SQL Server side.
            ' No index step is taken for the file written here.
            Me.Genera_Archivo(StrRutaDatos, "\estruc_producto.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\fecha_cliente.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.fecha_cliente
            Me.Genera_Archivo(StrRutaDatos, "\fecha_cliente.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\grupos.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.grupos
            Me.Genera_Archivo(StrRutaDatos, "\grupos.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\lista.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.lista
            Me.Genera_Archivo(StrRutaDatos, "\lista.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\lista_v2.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.lista_v2
            Me.Genera_Archivo(StrRutaDatos, "\lista_v2.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\listaprecio.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.listaprecio
            Me.Genera_Archivo(StrRutaDatos, "\listaprecio.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\log_entregas_parciales.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.log_entregas_parciales
            Me.Genera_Archivo(StrRutaDatos, "\log_entregas_parciales.dbf", BytesArchivo, "dbf")
        End If
        ' On a Windows file system File.Exists ignores letter case, so this check also finds a
        ' file stored as log_entregas_parciales.fpt and leaves it in place.
        If (System.IO.File.Exists(StrRutaDatos & "\log_entregas_parciales.FPT") = True) Then
        Else
            BytesArchivo = My.Resources.log_entregas_parciales1
            Me.Genera_Archivo(StrRutaDatos, "\log_entregas_parciales.FPT", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\log_estruc.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.log_estruc
            Me.Genera_Archivo(StrRutaDatos, "\log_estruc.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\log_precios.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.log_precios
            Me.Genera_Archivo(StrRutaDatos, "\log_precios.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\log_precios_v2.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.log_precios_v2
            Me.Genera_Archivo(StrRutaDatos, "\log_precios_v2.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\log_reprograma.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.log_reprograma
            Me.Genera_Archivo(StrRutaDatos, "\log_reprograma.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\mails.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.mails
            Me.Genera_Archivo(StrRutaDatos, "\mails.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\maquinas.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.maquinas
            Me.Genera_Archivo(StrRutaDatos, "\maquinas.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\moldeintegrador.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.moldeintegrador
            Me.Genera_Archivo(StrRutaDatos, "\moldeintegrador.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\moldes.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.moldes
            Me.Genera_Archivo(StrRutaDatos, "\moldes.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\moldes_maquina.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.moldes_maquina
            Me.Genera_Archivo(StrRutaDatos, "\moldes_maquina.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\motivo_rep.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.motivo_rep
            Me.Genera_Archivo(StrRutaDatos, "\motivo_rep.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\mov_embarque.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.mov_embarque
            Me.Genera_Archivo(StrRutaDatos, "\mov_embarque.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\mov_embarque.FPT") = True) Then
        Else
            BytesArchivo = My.Resources.mov_embarque1
            Me.Genera_Archivo(StrRutaDatos, "\mov_embarque.FPT", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\planea_produccion.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.planea_produccion
            Me.Genera_Archivo(StrRutaDatos, "\planea_produccion.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\planeaseries.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.planeaseries
            Me.Genera_Archivo(StrRutaDatos, "\planeaseries.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\procesos.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.procesos
            Me.Genera_Archivo(StrRutaDatos, "\procesos.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\seguimiento.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.seguimiento
            ' This writes the embedded copy of seguimiento only when it is missing. An existing
            ' file keeps its rows, and verifica_datos may later add the partida column to it
            ' through an ALTER row in tblActualiza.
            Me.Genera_Archivo(StrRutaDatos, "\seguimiento.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\seguimientolog.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.seguimientolog
            Me.Genera_Archivo(StrRutaDatos, "\seguimientolog.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\seguiprod.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.seguiprod
            Me.Genera_Archivo(StrRutaDatos, "\seguiprod.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\sustitucionmulti.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.sustitucionmulti
            Me.Genera_Archivo(StrRutaDatos, "\sustitucionmulti.dbf", BytesArchivo, "dbf")
        End If
        ' tbl00002tk gets only a .dbf here, while tbl00003tk below is checked for both a .dbf and
        ' an .FPT.
        If (System.IO.File.Exists(StrRutaDatos & "\tbl00002tk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tbl00002tk
            Me.Genera_Archivo(StrRutaDatos, "\tbl00002tk.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tbl00003tk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tbl00003tk
            Me.Genera_Archivo(StrRutaDatos, "\tbl00003tk.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tbl00003tk.FPT") = True) Then
        Else
            BytesArchivo = My.Resources.tbl00003tk1
            Me.Genera_Archivo(StrRutaDatos, "\tbl00003tk.FPT", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tbl00004tk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tbl00004tk
            Me.Genera_Archivo(StrRutaDatos, "\tbl00004tk.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tbl00005tk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tbl00005tk
            Me.Genera_Archivo(StrRutaDatos, "\tbl00005tk.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblaccesostks.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblaccesostks
            Me.Genera_Archivo(StrRutaDatos, "\tblaccesostks.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblConcepgastostks.dbf") = True) Then
        Else
            ' The resource name is tblconcepgastostks in lower case, while the file is written as
            ' tblConcepgastostks.dbf. Only the name string passed to Genera_Archivo decides the
            ' letter case on disk.
            BytesArchivo = My.Resources.tblconcepgastostks
            Me.Genera_Archivo(StrRutaDatos, "\tblConcepgastostks.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblconceptostk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblconceptostk
            Me.Genera_Archivo(StrRutaDatos, "\tblconceptostk.dbf", BytesArchivo, "dbf")
        End If
        ' tblconfiguraciontk is written only when missing. verifica_datos later reads and updates
        ' its ctipodoc 666 row, so an existing file keeps its stored version instead of being
        ' reset by the embedded copy.
        If (System.IO.File.Exists(StrRutaDatos & "\tblconfiguraciontk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblconfiguraciontk
            Me.Genera_Archivo(StrRutaDatos, "\tblconfiguraciontk.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblcostosetks.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblcostosetks
            Me.Genera_Archivo(StrRutaDatos, "\tblcostosetks.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblcostosgraltk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblcostosgraltk
            Me.Genera_Archivo(StrRutaDatos, "\tblcostosgraltk.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblcostunidmtks.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblcostunidmtks
            Me.Genera_Archivo(StrRutaDatos, "\tblcostunidmtks.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tbldetallecostostk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tbldetallecostostk
            Me.Genera_Archivo(StrRutaDatos, "\tbldetallecostostk.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblmaxmintk.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblmaxmintk
            Me.Genera_Archivo(StrRutaDatos, "\tblmaxmintk.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblsegcostoetks.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblsegcostoetks
            Me.Genera_Archivo(StrRutaDatos, "\tblsegcostoetks.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tblturnos.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblturnos
            Me.Genera_Archivo(StrRutaDatos, "\tblturnos.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tiempome.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tiempome
            Me.Genera_Archivo(StrRutaDatos, "\tiempome.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tiempos_de_liberacion.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tiempos_de_liberacion
            Me.Genera_Archivo(StrRutaDatos, "\tiempos_de_liberacion.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\prinovioCaract_valor.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.prinovioCaract_valor
            Me.Genera_Archivo(StrRutaDatos, "\prinovioCaract_valor.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\PrinovioCaracteristicas.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.PrinovioCaracteristicas
            Me.Genera_Archivo(StrRutaDatos, "\PrinovioCaracteristicas.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tksclienprod.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tksclienprod
            Me.Genera_Archivo(StrRutaDatos, "\tksclienprod.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\tksmenu.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tksmenu
            Me.Genera_Archivo(StrRutaDatos, "\tksmenu.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\PrinovioValorCaracteristicas.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.PrinovioValorCaracteristicas
            Me.Genera_Archivo(StrRutaDatos, "\PrinovioValorCaracteristicas.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\transacciodocto.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.transacciodocto
            ' creaPartida counts rows of transacciodocto joined with transacciomovi. These two
            ' tables are its source for seguimiento rows whose estado is not "P".
            Me.Genera_Archivo(StrRutaDatos, "\transacciodocto.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\transacciomovi.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.transacciomovi
            Me.Genera_Archivo(StrRutaDatos, "\transacciomovi.dbf", BytesArchivo, "dbf")
        End If
        If (System.IO.File.Exists(StrRutaDatos & "\unidad_conversion.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.unidad_conversion
            Me.Genera_Archivo(StrRutaDatos, "\unidad_conversion.dbf", BytesArchivo, "dbf")
        End If

        If (System.IO.File.Exists(StrRutaDatos & "\tblgextras.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblgextras
            Me.Genera_Archivo(StrRutaDatos, "\tblgextras.dbf", BytesArchivo, "dbf")
        End If

        If (System.IO.File.Exists(StrRutaDatos & "\tblmonext.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblmonext
            Me.Genera_Archivo(StrRutaDatos, "\tblmonext.dbf", BytesArchivo, "dbf")
        End If

        If (System.IO.File.Exists(StrRutaDatos & "\tblprorrateoop.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblprorrateoop
            Me.Genera_Archivo(StrRutaDatos, "\tblprorrateoop.dbf", BytesArchivo, "dbf")
        End If

        If (System.IO.File.Exists(StrRutaDatos & "\tblmovcostos.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblmovcostos
            Me.Genera_Archivo(StrRutaDatos, "\tblmovcostos.dbf", BytesArchivo, "dbf")
        End If

        If (System.IO.File.Exists(StrRutaDatos & "\tblcapamov.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblcapamov
            Me.Genera_Archivo(StrRutaDatos, "\tblcapamov.dbf", BytesArchivo, "dbf")
        End If

        If (System.IO.File.Exists(StrRutaDatos & "\tblReservado.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblReservado
            Me.Genera_Archivo(StrRutaDatos, "\tblReservado.dbf", BytesArchivo, "dbf")
        End If

        '/************ 20190204 INICIO *********/
        If (System.IO.File.Exists(StrRutaDatos & "\subproducto.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.subproducto
            Me.Genera_Archivo(StrRutaDatos, "\subproducto.dbf", BytesArchivo, "dbf")
        End If
        '/************ 20190204 TERMINO *********/
        '/************ 20190304 INICIO *********/
        If (System.IO.File.Exists(StrRutaDatos & "\tblActualiza.dbf") = False) Then
            ' tblActualiza.dbf is written fresh on every run, unlike the other files, which are
            ' written only when missing. Both branches end with this build's copy of the update
            ' list.
            BytesArchivo = My.Resources.tblactualiza
            Me.Genera_Archivo(StrRutaDatos, "\tblActualiza.dbf", BytesArchivo, "dbf")
        Else
            ' The old file has to be deleted before the fresh copy is written. If another process
            ' holds it open, File.Delete throws, and every block after this one is left unwritten
            ' for this call.
            System.IO.File.Delete(StrRutaDatos & "\tblActualiza.dbf")
            BytesArchivo = My.Resources.tblactualiza
            Me.Genera_Archivo(StrRutaDatos, "\tblActualiza.dbf", BytesArchivo, "dbf")
        End If


        If (System.IO.File.Exists(StrRutaDatos & "\tblasignacion.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblasignacion
            Me.Genera_Archivo(StrRutaDatos, "\tblasignacion.dbf", BytesArchivo, "dbf")
        End If
        '/************ 20190304 TERMINO *********/
        '/************ 20190314 INICIO *********/
        If (System.IO.File.Exists(StrRutaDatos & "\tbloperarios.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tbloperarios
            Me.Genera_Archivo(StrRutaDatos, "\tbloperarios.dbf", BytesArchivo, "dbf")
        End If
        '/************ 20190314 TERMINO *********/
        '/************ 20190320 INICIO *********/
        If (System.IO.File.Exists(StrRutaDatos & "\tblActividades.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblActividades
            Me.Genera_Archivo(StrRutaDatos, "\tblActividades.dbf", BytesArchivo, "dbf")
        End If
        '/************ 20190320 TERMINO *********/
        '/*************** 20190402 INICIO******/
        If (System.IO.File.Exists(StrRutaDatos & "\blanco.jpg") = True) Then
        Else
            ' Image.Save with a path alone chooses the encoder from the bitmap's own format, not
            ' from the ".jpg" extension in the name.
            Dim bmpBlanco As Bitmap = My.Resources.blanco
            ' The image goes into the data folder next to the tables, not into the report folder
            ' held in appPath. It is checked by name like the table files.
            bmpBlanco.Save(StrRutaDatos & "\blanco.jpg")
        End If
        '/*************** 20190402 TERMINO******/
        '/*************** 20190502 **********/
        '/* Creación de tabla de marbetes
        If (System.IO.File.Exists(StrRutaDatos & "\tblMarbetes.dbf") = True) Then
        Else
            ' tblMarbetes has both a .dbf and an .FPT, and each file is checked and written on its
            ' own.
            BytesArchivo = My.Resources.tblMarbetes
            Me.Genera_Archivo(StrRutaDatos, "\tblMarbetes.dbf", BytesArchivo, "dbf")
        End If

        If (System.IO.File.Exists(StrRutaDatos & "\tblMarbetes.FPT") = True) Then
        Else
            BytesArchivo = My.Resources.tblMarbetes1
            Me.Genera_Archivo(StrRutaDatos, "\tblMarbetes.FPT", BytesArchivo, "dbf")
        End If

        If (System.IO.File.Exists(StrRutaDatos & "\tblcapturaoper.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblCapturaOper
            Me.Genera_Archivo(StrRutaDatos, "\tblcapturaoper.dbf", BytesArchivo, "dbf")
        End If

        '/*************** 20190510 INICIO*********/
        If (System.IO.File.Exists(StrRutaDatos & "\tblFormulas.dbf") = True) Then
        Else
            BytesArchivo = My.Resources.tblFormulas
            Me.Genera_Archivo(StrRutaDatos, "\tblFormulas.dbf", BytesArchivo, "dbf")
        End If
        '/*************** 20190510 TERMINO*********/
        '/*************** 20190514 INICIO*********/
        If System.IO.File.Exists(StrRutaDatos & "\tblEtiqueta.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblEtiqueta
            Me.Genera_Archivo(StrRutaDatos, "\tblEtiqueta.dbf", BytesArchivo, "dbf")
        End If

        If System.IO.File.Exists(StrRutaDatos & "\tblCupones.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblCupones
            Me.Genera_Archivo(StrRutaDatos, "\tblCupones.dbf", BytesArchivo, "dbf")
        End If

        If System.IO.File.Exists(StrRutaDatos & "\tblMovExt.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblMovExt
            Me.Genera_Archivo(StrRutaDatos, "\tblMovExt.dbf", BytesArchivo, "dbf")
        End If

        '/*************** 20190514 TERMINO*********/
        '/*************** 20190516 INICIO*********/
        If System.IO.File.Exists(StrRutaDatos & "\tblcalendario.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblcalendario
            Me.Genera_Archivo(StrRutaDatos, "\tblcalendario.dbf", BytesArchivo, "dbf")
        End If
        '/*************** 20190516 TERMINO*********/
        '/*************** 20190520 INICIO*********/
        If System.IO.File.Exists(StrRutaDatos & "\tblDepartamentos.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblDepartamentos
            Me.Genera_Archivo(StrRutaDatos, "\tblDepartamentos.dbf", BytesArchivo, "dbf")
        End If


        '/*************** 20190530 INICIO*********/
        If System.IO.File.Exists(StrRutaDatos & "\tblConceptos_Improductivos.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblConceptos_Improductivos
            Me.Genera_Archivo(StrRutaDatos, "\tblConceptos_Improductivos.dbf", BytesArchivo, "dbf")
        End If

        '/*************** 20190717 INICIO*********/
        If System.IO.File.Exists(StrRutaDatos & "\tblBitacora_Cupones.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblBitacora_Cupones
            Me.Genera_Archivo(StrRutaDatos, "\tblBitacora_Cupones.dbf", BytesArchivo, "dbf")
        End If
        '/*************** 20190717 TERMINO*********/

        If System.IO.File.Exists(StrRutaDatos & "\tblfactorserv.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblfactorserv
            Me.Genera_Archivo(StrRutaDatos, "\tblfactorserv.dbf", BytesArchivo, "dbf")
        End If

        If System.IO.File.Exists(StrRutaDatos & "\tblDistribucion.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblDistribucion
            Me.Genera_Archivo(StrRutaDatos, "\tblDistribucion.dbf", BytesArchivo, "dbf")
        End If

        If System.IO.File.Exists(StrRutaDatos & "\tblcostoclasif.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblcostoclasif
            Me.Genera_Archivo(StrRutaDatos, "\tblcostoclasif.dbf", BytesArchivo, "dbf")
        End If

        If System.IO.File.Exists(StrRutaDatos & "\tblNombreFormula.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblNombreFormula
            Me.Genera_Archivo(StrRutaDatos, "\tblNombreFormula.dbf", BytesArchivo, "dbf")
        End If
        If System.IO.File.Exists(StrRutaDatos & "\tblvalorformula.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblvalorformula
            Me.Genera_Archivo(StrRutaDatos, "\tblvalorformula.dbf", BytesArchivo, "dbf")
        End If
        If System.IO.File.Exists(StrRutaDatos & "\tblFormulas.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblFormulas
            Me.Genera_Archivo(StrRutaDatos, "\tblFormulas.dbf", BytesArchivo, "dbf")
        End If
        '/*************** 20190730 TERMINO*********/
        '/*************** 20190801 TERMINO*********/
        If System.IO.File.Exists(StrRutaDatos & "\tblplaneamov.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblplaneamov
            Me.Genera_Archivo(StrRutaDatos, "\tblplaneamov.dbf", BytesArchivo, "dbf")
        End If

        '/*************** 20190823 INICIO*********/
        If System.IO.File.Exists(StrRutaDatos & "\tblAsignaGto.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblAsignaGto
            Me.Genera_Archivo(StrRutaDatos, "\tblAsignaGto.dbf", BytesArchivo, "dbf")
        End If
        '/*************** 20190823 TERMINO*********/


        If System.IO.File.Exists(StrRutaDatos & "\tblEstrucCaracteristicas.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblestruccaracteristicas
            Me.Genera_Archivo(StrRutaDatos, "\tblEstrucCaracteristicas.dbf", BytesArchivo, "dbf")
        End If

        If System.IO.File.Exists(StrRutaDatos & "\tblFormulaDocto.dbf") = True Then
        Else
            BytesArchivo = My.Resources.tblformuladocto
            Me.Genera_Archivo(StrRutaDatos, "\tblFormulaDocto.dbf", BytesArchivo, "dbf")
        End If

        If System.IO.File.Exists(StrRutaDatos & "\tblbitacora.dbf") = False Then
            Dim BytesArchivoN As Byte() = My.Resources.tblbitacora
            ' tblbitacora is written the same way through a local array instead of BytesArchivo.
            ' Because it comes last, a failure in any earlier block leaves it unwritten until a
            ' later call.
            Me.Genera_Archivo(StrRutaDatos, "\tblbitacora.dbf", BytesArchivoN, "dbf")
        End If

    End Sub
    ''' <summary>
    ''' This is the SQL Server counterpart of GeneraTablasAdminPAQ. For each table it asks
    ''' existeTabla and, only when the table is missing, runs the embedded creation script inside
    ''' sBaseDatos. Scripts run in the order listed, so a script that refers to another table must
    ''' come after the block that creates it.
    ''' </summary>
    Sub GeneraTablaComercial(ByRef sBaseDatos As String)
        Dim strSqlCreacion As String
        Dim sCampoBusqueda As String
        ' flagexiste is overwritten by every existeTabla call, so each block acts only on the
        ' answer for its own table.
        Dim flagexiste As Boolean

        '/*************************************************************  "acumuladolotestk"
        sCampoBusqueda = "acumuladolotestk"
        ' existeTabla opens and closes a connection on each call, so this method makes one round
        ' trip per table before deciding whether to send that table's script.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            ' The script text comes from the embedded resource whose name ends in C. It is sent as
            ' a single batch together with the USE prefix, so it may hold several statements.
            strSqlCreacion = My.Resources.acumuladolotestkC
            ' The USE statement and the script are joined with a carriage return and sent
            ' together. This makes the script act on sBaseDatos rather than on whatever database
            ' the connection opened with.
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            ' If operacion throws on a script, the tables after it in this method are not created.
            ' A later call skips the tables already present and starts again at the first missing
            ' one.
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "cat_sustitutos
        sCampoBusqueda = "cat_sustitutos"
        ' Every block repeats the same steps: search for the name, load the script, prefix the USE
        ' and send it. Only the searched name and the resource change from block to block.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.cat_sustitutosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "cat_unidades
        sCampoBusqueda = "cat_unidades"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.cat_unidadesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "dias_no_laborales"
        sCampoBusqueda = "dias_no_laborales"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.dias_no_laboralesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "doc_embarque"
        sCampoBusqueda = "doc_embarque"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.doc_embarqueC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "estruc_producto"
        sCampoBusqueda = "estruc_producto"
        ' estruc_producto has to exist before creaIndices builds iIdentEst on it, so this method
        ' must finish before creaIndices is called.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)

        If flagexiste = False Then
            strSqlCreacion = My.Resources.estruc_productoC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "fecha_cliente
        sCampoBusqueda = "fecha_cliente"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.fecha_clienteC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "grupos
        sCampoBusqueda = "grupos"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.gruposC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "lista_v2
        sCampoBusqueda = "lista_v2"
        ' lista_v2 is checked before lista. Neither pattern contains "%", so "lista" matches only
        ' a table named exactly lista and does not mistake lista_v2 for it. The result would be
        ' the same in either order.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.lista_v2C
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "lista
        sCampoBusqueda = "lista"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.listaC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "listaprecio
        sCampoBusqueda = "listaprecio"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.listaprecioC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "log_entregas_parciales
        sCampoBusqueda = "log_entregas_parciales"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.log_entregas_parcialesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "log_estruc
        sCampoBusqueda = "log_estruc"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.log_estrucC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "log_precios_v2
        sCampoBusqueda = "log_precios_v2"
        ' The whole-name match also keeps log_precios_v2 and log_precios apart, so each is created
        ' only when its own name is missing.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.log_precios_v2C
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "log_precios
        sCampoBusqueda = "log_precios"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.log_preciosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "log_reprograma
        sCampoBusqueda = "log_reprograma"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.log_reprogramaC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "mails
        sCampoBusqueda = "mails"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.mailsC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "maquinas
        sCampoBusqueda = "maquinas"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)

        If flagexiste = False Then
            strSqlCreacion = My.Resources.maquinasC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "moldeintegrador
        sCampoBusqueda = "moldeintegrador"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)

        If flagexiste = False Then
            strSqlCreacion = My.Resources.moldeintegradorC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "moldes_maquina
        sCampoBusqueda = "moldes_maquina"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.moldes_maquinaC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "moldes
        sCampoBusqueda = "moldes"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.moldesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "motivo_rep
        sCampoBusqueda = "motivo_rep"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.motivo_repC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "mov_embarque
        sCampoBusqueda = "mov_embarque"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.mov_embarqueC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "planea_produccion
        sCampoBusqueda = "planea_produccion"
        ' creaIndices later builds iIdentP on this table, so it has to be created here before that
        ' call.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.planea_produccionC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "planeaseries
        sCampoBusqueda = "planeaseries"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.planeaseriesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "procesos
        sCampoBusqueda = "procesos"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.procesosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else

        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "seguimiento
        sCampoBusqueda = "seguimiento"
        ' verifica_datos may later add the partida column to this table through an ALTER row. The
        ' script here only creates the table when it is missing.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.seguimientoC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "seguimientolog
        sCampoBusqueda = "seguimientolog"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.seguimientologC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "seguiprod
        sCampoBusqueda = "seguiprod"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.seguiprodC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "sustitucionmulti
        sCampoBusqueda = "sustitucionmulti"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.sustitucionmultiC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tbl00001tk
        sCampoBusqueda = "tbl00001tk"
        ' tbl00001tk has a SQL Server script here but no .dbf block in GeneraTablasAdminPAQ, so
        ' this table exists only on the SQL Server side.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tbl00001tkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tbl00002tk
        sCampoBusqueda = "tbl00002tk"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tbl00002tkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tbl00003tk
        sCampoBusqueda = "tbl00003tk"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tbl00003tkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tbl00004tk
        sCampoBusqueda = "tbl00004tk"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tbl00004tkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tbl00005tk
        sCampoBusqueda = "tbl00005tk"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tbl00005tkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tbl00005tks
        sCampoBusqueda = "tbl00005tks"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tbl00005tksC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblaccesostks
        sCampoBusqueda = "tblaccesostks"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblaccesostksC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblConcepgastostks
        sCampoBusqueda = "tblConcepgastostks"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblConcepgastostksC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblconceptosgastos
        sCampoBusqueda = "tblconceptosgastos"
        ' tblconceptosgastos is likewise created only on the SQL Server side. No file of that name
        ' is written by GeneraTablasAdminPAQ.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblconceptosgastosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblconceptostk
        sCampoBusqueda = "tblconceptostk"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblconceptostkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblconfiguraciontk
        sCampoBusqueda = "tblconfiguraciontk"
        ' tblconfiguraciontk must exist before verifica_datos runs, because verifica_campo_version
        ' inserts the version row into it and verifica_datos reads that row.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblconfiguraciontkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblcostosetks
        sCampoBusqueda = "tblcostosetks"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblcostosetksC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblcostosgraltk
        sCampoBusqueda = "tblcostosgraltk"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblcostosgraltkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblcostunidmtks
        sCampoBusqueda = "tblcostunidmtks"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblcostunidmtksC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tbldetallecostostk
        sCampoBusqueda = "tbldetallecostostk"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tbldetallecostostkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblgextras
        sCampoBusqueda = "tblgextras"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblgextrasC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblmaxmintk
        sCampoBusqueda = "tblmaxmintk"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblmaxmintkC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblmonext
        sCampoBusqueda = "tblmonext"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblmonextC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblmovcostos
        sCampoBusqueda = "tblmovcostos"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblmovcostosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblprorrateoop
        sCampoBusqueda = "tblprorrateoop"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblprorrateoopC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblsegcostoetks
        sCampoBusqueda = "tblsegcostoetks"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblsegcostoetksC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblturnos
        sCampoBusqueda = "tblturnos"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblturnosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tiempome
        sCampoBusqueda = "tiempome"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tiempomeC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tiempos_de_liberacion
        sCampoBusqueda = "tiempos_de_liberacion"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tiempos_de_liberacionC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "prinovioCaract_valor
        sCampoBusqueda = "prinovioCaract_valor"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.prinovioCaract_valorC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "PrinovioCaracteristicas
        sCampoBusqueda = "PrinovioCaracteristicas"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.PrinovioCaracteristicasC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tksclienprod
        sCampoBusqueda = "tksclienprod"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tksclienprodC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tksmenu
        sCampoBusqueda = "tksmenu"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tksmenuC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "PrinovioValorCaracteristicas
        sCampoBusqueda = "PrinovioValorCaracteristicas"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.PrinovioValorCaracteristicasC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "transacciodocto
        sCampoBusqueda = "transacciodocto"
        ' transacciodocto and transacciomovi are the tables creaPartida joins for seguimiento rows
        ' whose estado is not "P".
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.transacciodoctoC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "transacciomovi
        sCampoBusqueda = "transacciomovi"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.transacciomoviC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "unidad_conversion
        sCampoBusqueda = "unidad_conversion"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.unidad_conversionC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblcapamov
        sCampoBusqueda = "tblcapamov"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblcapamovC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblReservado
        sCampoBusqueda = "tblReservado"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblReservadoC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "subproducto
        sCampoBusqueda = "subproducto"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.subproductoC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/************ 20190304 INICIO *********/
        '/*************************************************************  "tblActualiza 
        sCampoBusqueda = "tblActualiza"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            ' Except tblActualiza, every table here is created only when it is missing and is
            ' never altered afterwards. Column changes to existing tables come through
            ' tblActualiza in verifica_datos.
            strSqlCreacion = My.Resources.tblactualizaC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        Else
            ' The script is loaded here, but the USE prefix is added only after the drop has been
            ' sent.
            strSqlCreacion = My.Resources.tblactualizaC


            Dim EliminaTabla As String
            EliminaTabla = ""

            ' When tblActualiza exists, it is dropped and rebuilt from the embedded script, so its
            ' rows always come from this build and anything else stored in it is lost. The drop is
            ' sent as its own call before the create, so the create never meets the old table.
            EliminaTabla = "USE [" & sBaseDatos & "]; " & vbCr & "drop table dbo.tblActualiza;"

            ' If operacion throws on the drop, the create is never reached and the old table
            ' stays. If the drop succeeds but the create then fails, tblActualiza is missing until
            ' a later call finds it absent and creates it.
            iClsManttoTablas.operacion(EliminaTabla)

            ' This prefix ends with a semicolon, unlike the other blocks. Either form places the
            ' USE as its own statement ahead of the script.
            strSqlCreacion = "USE [" & sBaseDatos & "]; " & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        End If

        '-----------------------------------------------------------------------------------------------
        '/*************************************************************  "tblasignacion  
        sCampoBusqueda = "tblasignacion"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblasignacionC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tbloperarios  
        sCampoBusqueda = "tbloperarios"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tbloperariosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '/************ 20190304 TERMINO *********/

        '/************ 20190315 INICIO *********/
        '/*************************************************************  "tblActividades
        sCampoBusqueda = "tblActividades"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblActividadesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------
        '/************ 20190315 TERMINO *********/

        '/*************************************************************  "tblDocumentosPlaneaProduccion
        sCampoBusqueda = "documentos_planea_produccion"
        ' The searched name differs from the resource name. It has to be the name of the table the
        ' script creates; otherwise the script would run again on every call.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            ' This resource has no trailing C, unlike the other creation scripts, but it is used
            ' the same way.
            strSqlCreacion = My.Resources.tblDocumentosPlaneaProduccion
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblMarbetes
        sCampoBusqueda = "tblMarbetes"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblMarbetesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblcapturaoper
        sCampoBusqueda = "tblcapturaoper"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblcapturaoperC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblEtiqueta
        sCampoBusqueda = "tblEtiqueta"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)

        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblEtiquetaC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblCupones
        sCampoBusqueda = "tblCupones"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)

        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblCuponesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If

        '/*************************************************************  "tblMovExt
        sCampoBusqueda = "tblMovExt"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)

        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblMovExtC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblcalendario  
        sCampoBusqueda = "tblcalendario"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblcalendarioC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblDepartamentos
        sCampoBusqueda = "tblDepartamentos"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblDepartamentosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblConceptos_Improductivos
        sCampoBusqueda = "tblConceptos_Improductivos"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblConceptos_ImproductivosC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblBitacora_Cupones
        sCampoBusqueda = "tblBitacora_Cupones"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblBitacora_CuponesC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblfactorserv
        sCampoBusqueda = "tblfactorserv"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblfactorservC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblDistribucion
        sCampoBusqueda = "tblDistribucion"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblDistribucionC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblcostoclasif
        sCampoBusqueda = "tblcostoclasif"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblcostoclasifC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblNombreFormula
        sCampoBusqueda = "tblNombreFormula"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblNombreFormulaC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------
        '/*************************************************************  "tblvalorformula
        sCampoBusqueda = "tblValorFormula"
        ' The searched name is tblValorFormula, while the resource is tblValorFormulasC. Whether
        ' LIKE matches a table stored as tblvalorformula depends on the database collation,
        ' because a case-sensitive collation compares letter case.
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblValorFormulasC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            ' This block and the final one have no Else. The behaviour is the same as the empty
            ' Else branches above.
            iClsManttoTablas.operacion(strSqlCreacion)
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblFormulas  
        sCampoBusqueda = "tblFormulas"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblFormulasC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblplaneamov
        sCampoBusqueda = "tblplaneamov"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblplaneamovC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblAsignaGto
        sCampoBusqueda = "tblAsignaGto"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblAsignaGtoC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblEstrucCaracteristicas
        sCampoBusqueda = "tblEstrucCaracteristicas"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)

        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblEstrucCaracteristicasC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        '/*************************************************************  "tblFormulaDocto  
        sCampoBusqueda = "tblFormulaDocto"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblFormulaDoctoC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)

        Else
        End If
        '-----------------------------------------------------------------------------------------------

        sCampoBusqueda = "tblbitacora"
        flagexiste = existeTabla(sCampoBusqueda, sBaseDatos)
        If flagexiste = False Then
            strSqlCreacion = My.Resources.tblbitacoraC
            strSqlCreacion = "USE [" & sBaseDatos & "]" & vbCr & strSqlCreacion
            iClsManttoTablas.operacion(strSqlCreacion)
        End If


    End Sub
    ''' <summary>
    ''' Index existence is checked by name only, in sys.indexes of the current database, so an index
    ''' with the same name on another table counts as present. A "NULL" answer means no row matched.
    ''' PLANEA_PRODUCCION and estruc_producto must already exist, so this has to run after
    ''' GeneraTablaComercial has created them. There is no USE here, so the indexes land in the
    ''' database that operacion's connection points at.
    ''' </summary>
    Sub creaIndices()
        '/***************** 20190228 INICIO ***************************/
        If iClsDevuelveDts.DevuelveValor("1", "sys.indexes", "where name = 'iIdentP'", "S") = "NULL" Then
            ' The column order decides which lookups this index can serve: a filter has to include
            ' orden, the leading column, to use it.
            iClsManttoTablas.operacion("create index iIdentP on PLANEA_PRODUCCION (orden,seriedoc,folio,tipodoc)")
        End If

        ' The query selects the constant 1 from sys.indexes for the given index name. An existing
        ' index yields "1", and only the "NULL" answer leads to creation, so a second call creates
        ' nothing.
        If iClsDevuelveDts.DevuelveValor("1", "sys.indexes", "where name = 'iIdentEst'", "S") = "NULL" Then
            ' The same rule applies here: padre leads, so searches that do not filter on padre
            ' cannot seek through this index.
            iClsManttoTablas.operacion("create index iIdentEst on estruc_producto (padre,codigo,idprodu01,id_molde,proceso)")
        End If
        '/***************** 20190228 TERMINO ***************************/
    End Sub
    ''' <summary>
    ''' Returns True when sBaseDato holds a table whose name matches sTabla as a LIKE pattern. Both
    ''' arguments are ByRef, but neither is changed.
    ''' </summary>
    Function existeTabla(ByRef sTabla As String, ByRef sBaseDato As String) As Boolean
        ' Starts as False, the Boolean default, and is then set from the reader's HasRows.
        Dim flagexiste As Boolean
        Dim strBusca As String
        OleDbConexion = OdbConnection.CreaConnection(sBaseDato, OdbConnection.sTipoSistema)

        ' LIKE treats "_" in a table name as any single character, so "log_precios" also matches a
        ' name such as "logXprecios". Without "%", the pattern still has to span the whole name,
        ' which keeps "tbl00005tk" and "tbl00005tks" apart. INFORMATION_SCHEMA.TABLES also lists
        ' views, so a view with the searched name counts as an existing table. Any "]" in the
        ' database name is doubled so the name stays inside its brackets.
        strBusca = " USE [" + Replace(sBaseDato, "]", "]]") + "] SELECT * FROM INFORMATION_SCHEMA.TABLES where TABLE_NAME Like @tabla"
        ' The shared OdbConnection.SQLConnection is replaced on each call by whatever
        ' getConnectionSQL returns. It is then opened and closed here, so other code that reads it
        ' afterwards finds it closed.
        OdbConnection.SQLConnection = OdbConnection.getConnectionSQL


        ' State 0 is ConnectionState.Closed, so only a closed connection is opened here. The
        ' connection is closed before returning, whatever its state on entry, and closing it also
        ' ends the open reader.
        If OdbConnection.SQLConnection.State = 0 Then
            OdbConnection.SQLConnection.Open()
        End If

        ' The USE and the SELECT run as one batch on the opened connection. USE returns no result
        ' set, so the reader's first result is the SELECT's.
        Dim scommand1 As New SqlClient.SqlCommand(strBusca, OdbConnection.SQLConnection)
        ' The table name is passed as a parameter rather than pasted into the SQL. A Nothing name
        ' becomes "", which matches no table, so the caller goes on to create it.
        scommand1.Parameters.AddWithValue("@tabla", If(sTabla, ""))
        ' If the database named in the USE does not exist or cannot be opened, ExecuteReader
        ' throws. In that case no value is returned, and the caller's block does not run.
        Dim dato1 As SqlClient.SqlDataReader = scommand1.ExecuteReader
        ' Only the presence of a row matters, so HasRows is read and the rows themselves are never
        ' fetched.
        flagexiste = dato1.HasRows
        OdbConnection.SQLConnection.Close()

        ' Example: with tables lista and lista_v2 present, existeTabla("lista", db) finds one row
        ' and returns True, and existeTabla("listas", db) finds none and returns False.
        Return flagexiste

    End Function
    ''' <summary>
    ''' Writes each missing .rdlc template from the embedded resources into appPath. An existing
    ''' file is never replaced, so a template edited on site survives, and a newer embedded template
    ''' reaches only installations that lack the file. The ReportesPRINOVIO folder must exist, since
    ''' FileStream does not create folders.
    ''' </summary>
    Sub GeneraReportes()
        ' One array variable is reused for every template. Each template is checked and written on
        ' its own, so a missing file does not affect the others.
        Dim BytesArchivo() As Byte
        ' appPath ends in a backslash and each name begins with one, so the joined path has two
        ' separators in a row. The check and the write both use the same joined text.
        If (System.IO.File.Exists(appPath & "\RptAlm05.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.RptAlm05
            ' For stipo "reporte", Genera_Archivo ignores its first argument and writes under
            ' appPath itself. Passing appPath here keeps the two in agreement.
            Me.Genera_Archivo(appPath, "\RptAlm05.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rptMovAlmH.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptMovAlmH
            Me.Genera_Archivo(appPath, "\rptMovAlmH.rdlc", BytesArchivo, "reporte")
        End If
        ' The resource uses underscores where the file name has spaces. The file written to disk
        ' always takes the quoted name, not the resource name.
        If (System.IO.File.Exists(appPath & "\rpt Eti 03.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rpt_Eti_03
            Me.Genera_Archivo(appPath, "\rpt Eti 03.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rpt Eti 04.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rpt_Eti_04
            Me.Genera_Archivo(appPath, "\rpt Eti 04.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rpt HojaConsumo.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rpt_HojaConsumo
            Me.Genera_Archivo(appPath, "\rpt HojaConsumo.rdlc", BytesArchivo, "reporte")
        End If
        '--------------------------
        If (System.IO.File.Exists(appPath & "\rpt Prod diario.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rpt_Prod_diario
            Me.Genera_Archivo(appPath, "\rpt Prod diario.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rpt Prod Diario_Farma.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rpt_Prod_Diario_Farma
            Me.Genera_Archivo(appPath, "\rpt Prod Diario_Farma.rdlc", BytesArchivo, "reporte")
        End If

        ' A new template needs both an embedded resource and a block like this one. Without the
        ' block, the resource is never written to disk.
        If (System.IO.File.Exists(appPath & "\rpt_CertificadoCal.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rpt_CertificadoCal
            Me.Genera_Archivo(appPath, "\rpt_CertificadoCal.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptAmp01.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptAmp01
            Me.Genera_Archivo(appPath, "\rptAmp01.rdlc", BytesArchivo, "reporte")
        End If
        '--------------------------
        If (System.IO.File.Exists(appPath & "\RptAlm04.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.RptAlm04
            Me.Genera_Archivo(appPath, "\RptAlm04.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rptCos02.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptCos02
            Me.Genera_Archivo(appPath, "\rptCos02.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\RPTCTO01.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.RPTCTO01
            Me.Genera_Archivo(appPath, "\RPTCTO01.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rptEmb1.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptEmb1
            Me.Genera_Archivo(appPath, "\rptEmb1.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rptEtiq.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptEtiq
            Me.Genera_Archivo(appPath, "\rptEtiq.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptEtiq2.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptEtiq2
            Me.Genera_Archivo(appPath, "\rptEtiq2.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptFarmaenvases.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptFarmaenvases
            Me.Genera_Archivo(appPath, "\rptFarmaenvases.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptGen11.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptGen11
            Me.Genera_Archivo(appPath, "\rptGen11.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptGen12.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptGen12
            Me.Genera_Archivo(appPath, "\rptGen12.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptHojaConsumoH.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptHojaConsumoH
            Me.Genera_Archivo(appPath, "\rptHojaConsumoH.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptLteKrd1.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptLteKrd1
            Me.Genera_Archivo(appPath, "\rptLteKrd1.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptMovAlmH.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptMovAlmH
            Me.Genera_Archivo(appPath, "\rptMovAlmH.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\RptOrdProd1H.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.RptOrdProd1H
            Me.Genera_Archivo(appPath, "\RptOrdProd1H.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\RPTPedidosPen.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.RPTPedidosPen
            Me.Genera_Archivo(appPath, "\RPTPedidosPen.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptReporteEstructuras.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptReporteEstructuras
            Me.Genera_Archivo(appPath, "\rptReporteEstructuras.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptRPFarmaEnvases.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptReporteEstructuras
            Me.Genera_Archivo(appPath, "\rptRPFarmaEnvases.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rptVts07.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptVts07
            Me.Genera_Archivo(appPath, "\rptVts07.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rptVts08.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptVts08
            Me.Genera_Archivo(appPath, "\rptVts08.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rptVts071.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rptVts071
            Me.Genera_Archivo(appPath, "\rptVts071.rdlc", BytesArchivo, "reporte")
        End If

        If (System.IO.File.Exists(appPath & "\rtp OP MP.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rtp_OP_MP
            Me.Genera_Archivo(appPath, "\rtp OP MP.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rtp OP Prod prinovio.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rtp_OP_Prod_prinovio
            Me.Genera_Archivo(appPath, "\rtp OP Prod prinovio.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rtp OP Prod.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rtp_OP_Prod
            Me.Genera_Archivo(appPath, "\rtp OP Prod.rdlc", BytesArchivo, "reporte")
        End If
        If (System.IO.File.Exists(appPath & "\rtpOrdenProduccion.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.rtpOrdenProduccion
            Me.Genera_Archivo(appPath, "\rtpOrdenProduccion.rdlc", BytesArchivo, "reporte")
        End If
        '-----------------------------------
        If (System.IO.File.Exists(appPath & "\RptPln01.rdlc") = True) Then
        Else
            ' A template deleted from the folder is written again on the next call, because each
            ' block tests only whether its file is present.
            BytesArchivo = My.Resources.RptPln01
            Me.Genera_Archivo(appPath, "\RptPln01.rdlc", BytesArchivo, "reporte")

        End If
        If (System.IO.File.Exists(appPath & "\RptPln02.rdlc") = True) Then
        Else
            BytesArchivo = My.Resources.RptPln02
            Me.Genera_Archivo(appPath, "\RptPln02.rdlc", BytesArchivo, "reporte")

        End If
        '-----------------------------------
    End Sub
    ''' <summary>
    ''' Only stipo "dbf" writes into RutaArch. Any other value ignores RutaArch and writes under
    ''' appPath. NombreArch is appended as is, so it must begin with "\". FileMode.Create truncates
    ''' an existing file, which is why every caller checks for the file first wherever existing data
    ''' must survive. The array must hold bytes for FileStream.Write, and the target folder must
    ''' already exist.
    ''' </summary>
    Private Sub Genera_Archivo(ByVal RutaArch As String, ByVal NombreArch As String, ByVal byteArrayInputStream As System.Array, ByVal stipo As String)

        ' ruta holds only the folder. NombreArch supplies the separator and the file name.
        Dim ruta As String
        ' Under the default Option Compare Binary this is a case-sensitive match, so a caller
        ' passing "DBF" would write under appPath instead of RutaArch.
        If stipo = "dbf" Then
            ruta = RutaArch
        Else
            ruta = appPath
        End If

        ' FileMode.Create makes a new file or truncates an existing one to zero length.
        ' FileAccess.Write opens it for writing only.
        Dim fs As New IO.FileStream(ruta & NombreArch, IO.FileMode.Create, IO.FileAccess.Write)
        ' The whole array is written in one call from offset 0, so the file ends up with exactly
        ' the embedded bytes. An empty array leaves a zero-length file.
        fs.Write(byteArrayInputStream, 0, byteArrayInputStream.Length)
        fs.Flush()
        ' Flush pushes any buffered bytes out, and Close then releases the handle, so the table or
        ' template can be opened by other code right after this returns.
        fs.Close()

    End Sub
    ''' <summary>
    ''' Applies the pending schema and data steps listed in tblActualiza, then records this build's
    ''' version in tblconfiguraciontk under ctipodoc 666. With stipo "General" it applies rows newer
    ''' than the stored version; any other value reapplies the rows equal to it. Every step checks
    ''' the current state before acting, so applying a row twice leaves the same result.
    ''' </summary>
    Sub verifica_datos(ByVal stipo As String)
        '/************ 20190304 INICIO *********/
        Dim vers As String
        ' This must come first. It guarantees the ctipodoc 666 row that the version reads below
        ' and the final update rely on.
        verifica_campo_version()

        ' Despite its type, version works here as a 0/1 flag. It becomes 1 once a stored version
        ' has been read, which lets the final update run.
        Dim version As Short
        Dim sclave As String
        Dim sValor As String
        Dim sTabla As String
        Dim sCampoBus As String
        Dim sRegistro As String
        Dim sOperacion As String
        Dim sTipoOp As String
        Dim dts As DataTable
        Dim dtsCampos As DataTable
        ' Holds the lookup answer for UPDATE, INSERT and SELECT rows, and is tested against "NULL"
        ' before each operation.
        Dim sCad As String = ""

        ' The version comes from the file of the executing assembly, that is, this add-on, not
        ' from the host program.
        Dim version_actual As String = Assembly.GetExecutingAssembly.Location
        Dim versionS As String = Replace(FileVersionInfo.GetVersionInfo(version_actual).FileVersion, ".", "")

        vers = Nothing
        version = 0

        ' ActualizaBD stays 0 unless an ALTER row finds seguimiento.partida missing, which sets it
        ' to 2 and later triggers creaPartida.
        Dim ActualizaBD As Byte = 0
        Dim DtsLista As EnumerableRowCollection(Of DataRow)

        If vers <> versionS Then
            ' OdbConnection.sTipoSistema decides how the stored value is turned into an integer
            ' string. Both branches read the same ctipodoc 666 row.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                vers = iClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ctipodoc = 666", "S")
                ' CInt and then CStr turn the stored value into a plain integer string before it
                ' is compared with Version. For example, "1204.00" becomes "1204". CInt throws on
                ' text that is not numeric, so this depends on verifica_campo_version having
                ' created the row with a numeric value first.
                vers = CStr(CInt(vers))
            Else
                ' On SQL Server the conversion to int happens inside the query. This yields the
                ' same plain integer text as the AdminPAQ branch.
                vers = iClsDevuelveDts.DevuelveValor("cast(valor as int)", "tblconfiguraciontk", "where ctipodoc = 666", "S")
            End If

            ' Every row of tblActualiza is read without a sort, and the filtered rows keep that
            ' order when they are applied. Steps that depend on earlier ones therefore rely on the
            ' order in which the rows come back.
            dts = iClsDevuelveDts.DevuelveDTS("*", "tblActualiza", "", 0).Tables(0)
            ' When tblActualiza holds no rows, nothing is applied, a message is shown, and the
            ' stored version stays as it was.
            If dts.Rows.Count > 0 Then '/*-- Si hay registros en la tabla tblActualiza
                ' When vers is Nothing, no filter is applied, so every row of tblActualiza runs
                ' and version stays 0.
                If vers IsNot Nothing Then
                    If stipo = "General" Then
                        DtsLista = dts.AsEnumerable.Where(Function(d) CInt(Replace(d.Field(Of String)("Version"), ".", "")) > CDbl(Replace(vers, ".", "")))
                        If DtsLista.Count > 0 Then
                            ' CopyToDataTable throws InvalidOperationException on an empty
                            ' sequence, which is why Count is checked first. The copy keeps
                            ' tblActualiza's columns for the field reads in the loop.
                            dts = DtsLista.CopyToDataTable
                        Else
                            ' An empty DataTable with no columns makes the loop below run zero
                            ' times, so nothing is applied.
                            dts = New DataTable
                        End If
                    Else

                        ' Any stipo other than "General" keeps only the rows whose Version equals
                        ' the stored number, so the steps tagged with the current level run again.
                        ' Repeating them is harmless only because each case below checks the
                        ' schema or the data before it acts.
                        DtsLista = dts.AsEnumerable.Where(Function(d) CInt(Replace(d.Field(Of String)("Version"), ".", "")) = CDbl(Replace(vers, ".", "")))
                        ' The same guard as in the General branch, because CopyToDataTable cannot
                        ' copy an empty sequence.
                        If DtsLista.Count > 0 Then
                            dts = DtsLista.CopyToDataTable
                        Else
                            dts = New DataTable
                        End If

                    End If
                    ' Set whenever a stored version was read. This alone lets the final update
                    ' record the build's version even when no row was applied.
                    version = 1
                End If

                ' The loop does not wrap the rows in a transaction. If operacion throws, the
                ' earlier steps stay applied, and because the version is written only after the
                ' loop, the next General run retries from the stored version.
                For ii As Integer = 0 To dts.Rows.Count - 1
                    ' Every field is trimmed, so space-padded values from fixed-width fields
                    ' compare exactly against column names and keys.
                    sclave = Trim(dts.Rows(ii)("Id").ToString())
                    ' Tabla names the table the step acts on or looks up. Campo is the column to
                    ' check for ALTER rows and the key column for the other kinds.
                    sTabla = Trim(dts.Rows(ii)("Tabla").ToString())
                    sCampoBus = Trim(dts.Rows(ii)("Campo").ToString())
                    ' Registro is the key value compared against Campo in the lookups for UPDATE,
                    ' INSERT and SELECT rows.
                    sRegistro = Trim(dts.Rows(ii)("Registro").ToString())
                    ' Operacion is the full SQL statement, which is handed to operacion unchanged.
                    sOperacion = Trim(dts.Rows(ii)("Operacion").ToString())
                    ' Tipo is uppercased, so "alter", "Alter" and "ALTER" all select the same
                    ' case. A Tipo other than ALTER, UPDATE, INSERT or SELECT is skipped without a
                    ' message.
                    sTipoOp = Trim(dts.Rows(ii)("Tipo").ToString()).ToUpper

                    Select Case sTipoOp
                        Case "ALTER"
                            '/*-- Verifica si la columna ya existe
                            dtsCampos = iClsDevuelveDts.DevuelveDTS("top 1 *", sTabla, "", 2).Tables(0)
                            ' The single row is read only to get the table's column list. When
                            ' Campo is missing, only an operation containing "ADD" or "add" runs.
                            ' When Campo already exists, only an operation containing "ALTER
                            ' COLUMN" or "DROP COLUMN" (all upper or all lower case) runs. So an
                            ' ADD row does nothing once its column is there, and running the list
                            ' again does not fail. Mixed case such as "Add" matches neither test,
                            ' so such a row is skipped.
                            If dtsCampos.Columns.Contains(sCampoBus) = False Then
                                If sOperacion.Contains("ADD") = True Or sOperacion.Contains("add") = True Then
                                    ' The statement is taken verbatim from Operacion, so it must
                                    ' name its own table. Tabla is used here only for the column
                                    ' check.
                                    iClsManttoTablas.operacion(sOperacion)
                                End If
                                ' Adding seguimiento.partida is the only step that triggers
                                ' creaPartida. The flag is set whenever that column is missing at
                                ' this point. creaPartida runs once, after every row has been
                                ' applied.
                                If sTabla = "seguimiento" And sCampoBus = "partida" Then
                                    ' The flag is set only when the trimmed texts read exactly
                                    ' "seguimiento" and "partida". Under the default Option
                                    ' Compare Binary, a Tabla of "Seguimiento" would not set it.
                                    ActualizaBD = 2
                                End If
                            Else
                                If sOperacion.Contains("ALTER COLUMN") = True Or sOperacion.Contains("alter column") = True Or
                                    (sOperacion.Contains("DROP COLUMN") = True Or sOperacion.Contains("drop column") = True) Then
                                    ' Example: Campo "partida" with Operacion "alter table
                                    ' seguimiento add partida int" runs on the first pass, while
                                    ' partida is missing. On later passes it is skipped, because
                                    ' the column exists and the text holds neither ALTER COLUMN
                                    ' nor DROP COLUMN.
                                    iClsManttoTablas.operacion(sOperacion)
                                End If

                            End If
                        Case "UPDATE", "INSERT"

                            If sTabla = "tblaccesostks" Then
                                ' Registro is pasted into the WHERE clause exactly as written.
                                ' Text keys must therefore carry their own quotes in tblActualiza:
                                ' Registro = 'X1' gives "where campo = 'X1'". Numeric keys stay
                                ' bare. For tblaccesostks the match is limited to iduser=1, so
                                ' only that user's row decides whether the operation runs.
                                sCad = iClsDevuelveDts.DevuelveValor(sCampoBus, sTabla, " where " + sCampoBus + " = " + sRegistro + " and iduser=1", "S")
                            Else
                                ' Outside tblaccesostks, any row carrying the key counts, whatever
                                ' its other columns hold.
                                sCad = iClsDevuelveDts.DevuelveValor(sCampoBus, sTabla, " where " + sCampoBus + " = " + sRegistro, "S")
                            End If

                            ' The operation runs only when no matching row exists. This keeps an
                            ' INSERT row from adding a duplicate when the same list is applied a
                            ' second time.
                            If sCad = "NULL" Then
                                iClsManttoTablas.operacion(sOperacion)
                            End If

                        Case "SELECT"
                            ' Unlike UPDATE and INSERT, SELECT rows get their Registro quoted
                            ' here. The value stored in tblActualiza must therefore be bare text
                            ' without quotes.
                            sCad = iClsDevuelveDts.DevuelveValor(sCampoBus, sTabla, " where " + sCampoBus + " = '" + sRegistro + "'", "S")
                            ' Because Registro is quoted here, Campo is compared as text. A
                            ' numeric key column matches only if the database converts the quoted
                            ' value.
                            If sCad = "NULL" Then
                                ' MsgBox is modal, so the loop waits here until the user closes
                                ' it, once for each SELECT row whose key is missing. The text
                                ' shown is the registro column of the Tabla row whose registro
                                ' equals Registro.
                                MsgBox(iClsDevuelveDts.DevuelveValor("registro", sTabla, " where registro = '" + sRegistro + "'", "S"), MsgBoxStyle.OkOnly, Nothing)
                                ' Operacion runs only after the message is closed, whatever the
                                ' message showed.
                                iClsManttoTablas.operacion(sOperacion)
                            End If

                    End Select


                Next
                If ActualizaBD = 2 Then
                    creaPartida()
                End If
                If dts.Rows.Count - 1 > 0 Or version = 1 Then
                    ' The build's digit string (e.g. 1204) is stored as the database version, so
                    ' the next General run skips every row up to that number. It is written into
                    ' the SQL without quotes, so versionS has to be all digits.
                    iClsManttoTablas.operacion("update tblconfiguraciontk set valor = " & versionS & " where ctipodoc = 666")
                End If
            Else
                MessageBox.Show("La tabla tblActualiza esta vacia.")
            End If
        End If
        '/************ 20190304 INICIO *********/
    End Sub
    ''' <summary>
    ''' Makes sure tblconfiguraciontk holds the ctipodoc 666 row before verifica_datos reads it. It
    ''' inserts only when the lookup answers "NULL", so running it on every verifica_datos call adds
    ''' at most one row.
    ''' </summary>
    Private Sub verifica_campo_version()
        ' Selecting * gives back the matching row's value as text. Only whether the answer is
        ' "NULL" matters here.
        Dim dr As String = iClsDevuelveDts.DevuelveValor("*", "tblconfiguraciontk", " where ctipodoc = 666", "S")
        If dr = "NULL" Then
            ' A new version row starts at valor 0. On a fresh database the General pass therefore
            ' applies every tblActualiza row whose version is above 0. ctipodoc 666 is the key
            ' that every version read and write in this class uses.
            iClsManttoTablas.operacion("insert into tblconfiguraciontk(ident, valor, descrip, validar, ctipodoc) values (0, 0, 'Version', 1, 666)")
        End If
    End Sub
    ''' <summary>
    ''' Fills seguimientolog for the existing seguimiento rows once the partida column has been
    ''' added. For each row it counts the related document movements and calls mtoSeguimientoLog
    ''' once per movement, with partida numbers 1 to n. A count of 3 gives calls with 1, 2 and 3; a
    ''' count of 0 writes nothing.
    ''' </summary>
    Private Sub creaPartida()
        Dim dtsSeg As DataTable
        Dim cadcon As String
        ' nconcan is the movement count for the current seguimiento row and sets how many log
        ' entries that row gets.
        Dim nconcan As Integer

        ' The column list includes partida, so this query needs the column added by the ALTER
        ' step. That is why creaPartida is called only after the loop over tblActualiza.
        dtsSeg = iClsDevuelveDts.DevuelveDTS("cfolio,estado,depto,etiquetas,agrupa_lot,observacio,fecha,tipodoc,serie,partida,explo", "seguimiento", "", 0).Tables(0)

        ' Each seguimiento row is handled on its own, in the order DevuelveDTS returns them. An
        ' exception on one row stops the pass, and the rows after it are left unprocessed.
        For i As Integer = 0 To dtsSeg.Rows.Count - 1
            ' Rows with estado "P" count movements in the accounting system's document tables,
            ' whose names depend on sTipoSistema. All other rows count in transacciodocto and
            ' transacciomovi with concep 'OP'. serie is quoted in the SQL, but cfolio is inserted
            ' bare, so it must be numeric.
            If dtsSeg(i).Item("estado").ToString.Trim = "P" Then
                ' The AdminPAQ and SQL Server branches run the same kind of count, each against
                ' its own system's document and movement tables and column names.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    cadcon = iClsDevuelveDts.DevuelveValor("count(mgw10008.ciddocum01)", "mgw10008 INNER JOIN mgw10010 ON mgw10008.ciddocum01=mgw10010.ciddocum01", "WHERE cseriedo01='" + dtsSeg(i).Item("serie").ToString.Trim() + "' AND cfolio=" + dtsSeg(i).Item("cfolio").ToString.Trim() + " AND mgw10008.ciddocum02=2", "S").Trim
                Else
                    cadcon = iClsDevuelveDts.DevuelveValor("count(admDocumentos.CIDDOCUMENTO)", "admdocumentos inner join admMovimientos on admDocumentos.CIDDOCUMENTO=admMovimientos.CIDDOCUMENTO", "WHERE CSERIEDOCUMENTO='" + dtsSeg(i).Item("serie").ToString.Trim() + "' AND cfolio=" + dtsSeg(i).Item("cfolio").ToString.Trim() + " AND admDocumentos.CIDDOCUMENTODE=2", "S").Trim
                End If
                ' A "NULL" or empty answer is treated as zero movements, so CInt below always
                ' receives a number.
                If cadcon = "NULL" Or cadcon = "" Then
                    cadcon = "0"
                End If
            Else
                ' This branch matches the seguimiento cfolio against folio and requires concep
                ' 'OP'. Its count comes from the add-on's own transaction tables rather than from
                ' the accounting system's.
                cadcon = iClsDevuelveDts.DevuelveValor("count(transacciodocto.iddocto)", "transacciodocto inner join transacciomovi on transacciodocto.iddocto=transacciomovi.iddocto", "WHERE serie='" + dtsSeg(i).Item("serie").ToString.Trim() + "' AND folio=" + dtsSeg(i).Item("cfolio").ToString.Trim() + " AND concep='OP'", "S").Trim
            End If
            ' A count is a whole number, so CInt turns text such as "3" into 3 without rounding.
            nconcan = CInt(cadcon)
            If nconcan > 0 Then
                ' The loop counter j is the last argument, so the log entries of one row differ
                ' only in that number.
                For j As Integer = 1 To nconcan
                    ' The zeros, the empty string and the ".F." texts are passed unchanged on
                    ' every call. Only the seguimiento fields and j change between calls.
                    iClsManttoTablas.mtoSeguimientoLog(dtsSeg(i).Item("explo").ToString.Trim, dtsSeg(i).Item("cfolio").ToString.Trim, 0, 0, "", ".F.", ".F.", dtsSeg(i).Item("tipodoc").ToString.Trim, dtsSeg(i).Item("agrupa_lot").ToString.Trim, j)
                Next
            End If
        Next

    End Sub
End Class
