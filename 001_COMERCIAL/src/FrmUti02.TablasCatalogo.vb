' Builds a Windows form that keeps a lookup table of 30 catalog table names, each paired with the
' opening text of an INSERT statement for that table. The constructor fills this table first, then
' copies the company path from FrmPrincipal into rutaActual, and only then builds the form's
' controls. The helper objects and option array are created with the form itself. Dispose releases
' the designer components and then hands off to the base Form.
Partial Public Class FrmUti02
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ICLSConfiguraControl As New CLSConfiguraControl
    ''' <summary>
    ''' These helper objects are created as field initializers, so they already exist when the
    ''' constructor body starts.
    ''' </summary>
    Dim ICLSdevuelveDts As New CLSdevuelveDts
    Dim iClsManttoTablas As New ClsManttoTablas
    Dim iRegistroAdminPaq As New RegistroAdminPaq
    ''' <summary>
    ''' Declared without a value, so it stays Nothing until something assigns a connection.
    ''' </summary>
    Private ODBConnectionAdm As OleDb.OleDbConnection
    ''' <summary>
    ''' Upper bound 299 gives 300 Byte slots, indices 0 through 299, all starting at zero.
    ''' </summary>
    Dim bOpcChk(299) As Byte
    ''' <summary>
    ''' Bounds (29, 1) give 30 rows by 2 columns. Column 0 holds a table name and column 1 holds
    ''' that table's INSERT prefix, so one row index ties the name to its statement.
    ''' </summary>
    Dim sTablas(29, 1) As String

    ''' <summary>
    ''' The table is filled before InitializeComponent runs, so all 30 rows are set before any
    ''' control exists.
    ''' </summary>
    Public Sub New()
        sTablas(0, 0) = "procesos"
        ' Each prefix stops at the opening parenthesis. The caller must append values in the
        ' listed column order and close the parenthesis; for procesos that means 11 values, from
        ' id_pross to Secuencia.
        sTablas(0, 1) = "INSERT INTO procesos(id_pross,clave,Nombre,V_inef,Merma,Cost_mo,Cost_gi,Ccosto,Tipo_proc,Gop, Secuencia)values("
        sTablas(1, 0) = "moldes"
        sTablas(1, 1) = "INSERT INTO moldes(id_molde,Cve_molde,nombre,n_cav,codigo_m,integrador,estado,proceso,Tcambiom,observacio,propiedad) VALUES ("
        sTablas(2, 0) = "maquinas"
        sTablas(2, 1) = "INSERT INTO maquinas (clave,nombre,estado,consumo_kw,precio_kw,linea) VALUES ("
        sTablas(3, 0) = "tblturnos"
        ' Seven named columns plus Horat1 through Horat24 make 31 values to append.
        sTablas(3, 1) = "INSERT INTO tblturnos (idturno,Nombregrup,Diacomplet,TurnoDiari,Horaini,Diaadi,TurnoAdi,Horat1,Horat2,Horat3,Horat4,Horat5,Horat6,Horat7,Horat8,Horat9,Horat10,Horat11,Horat12,Horat13,Horat14,Horat15,Horat16,Horat17,Horat18,Horat19,Horat20,Horat21,Horat22,Horat23,Horat24)values("
        sTablas(4, 0) = "grupos"
        sTablas(4, 1) = "INSERT INTO grupos (clave,Idturno,Proceso,Maquina) VALUES ("
        sTablas(5, 0) = "cat_sustitutos"
        sTablas(5, 1) = "INSERT INTO cat_sustitutos(cidprodu01,cidprodu02,cidprodu03,factor) VALUES ("
        sTablas(6, 0) = "UNIDAD_CONVERSION"
        sTablas(6, 1) = "INSERT INTO UNIDAD_CONVERSION (ident,CIDPRODU01,CODIGOP,NOMBREP,UENOM,UANOM,FACTCONV,UIDESTRUC,UIDADMIN) VALUES ("
        sTablas(7, 0) = "tbloperarios"
        sTablas(7, 1) = "INSERT INTO tbloperarios(idoperario,codoper,nomoper)values("
        sTablas(8, 0) = "tblactividades"
        sTablas(8, 1) = "INSERT INTO tblactividades(idactivid,codactiv,nomactiv,costactiv,minactiv,tipo_act,idProce)values("
        sTablas(9, 0) = "tblasignacion"
        sTablas(9, 1) = "INSERT INTO tblasignacion(idasig,idmolde,idactivida,secuencia,costo)values("
        sTablas(10, 0) = "dias_no_laborales"
        sTablas(10, 1) = "INSERT INTO dias_no_laborales(fecha,turno,concepto,maquina,idtblconce,idtblturno) VALUES ("
        sTablas(11, 0) = "LISTA_v2"
        sTablas(11, 1) = "INSERT INTO LISTA_v2 (CIDCLIEN01,CIDPRODU01,descuento,FECHA_MOD,CLIENTEPRO,CARTA_A,REVISION,FECHA_CA,MICROBIO,FLUORINADO,DOLARES,TIPOCAMBIO) VALUES("
        sTablas(12, 0) = "cat_unidades"
        sTablas(12, 1) = "INSERT INTO cat_unidades(Unidad,Nombre,Placas,Nocircula,Estado)Values("
        sTablas(13, 0) = "Estruc_Producto"
        sTablas(13, 1) = "INSERT INTO Estruc_Producto (padre,codigo,producto,idprodu01,id_molde,nombre,lineas,rh,comp_mt,unidad,cantidad,proceso,n_optimo,peso_u,peso_c,rango,RetirarMP) VALUES("
        sTablas(14, 0) = "tblcostosetks"
        sTablas(14, 1) = "INSERT INTO tblcostosetks(idcostoe,Cidprodu01,Fechacos,costo,idmoneda)VALUES("
        sTablas(15, 0) = "moldes_maquina"
        ' With no column list, the appended values must match every column of moldes_maquina in
        ' the table's own order.
        sTablas(15, 1) = "INSERT INTO moldes_maquina VALUES ("
        sTablas(16, 0) = "sustitucionmulti"
        sTablas(16, 1) = "INSERT INTO sustitucionmulti(idmulti,idprodp,idprodh)VALUES("
        sTablas(17, 0) = "subproducto"
        sTablas(17, 1) = "INSERT INTO subproducto(idsubpro,idprodpadr,costo,tipocosto,afectar,factor,activar) VALUES("
        sTablas(18, 0) = "tblConceptos_Improductivos"
        sTablas(18, 1) = "INSERT INTO tblConceptos_Improductivos(id,codigo,nombre,id_depto) VALUES("
        sTablas(19, 0) = "tblDepartamentos"
        sTablas(19, 1) = "INSERT INTO tblDepartamentos(id,codigo,nombre,responsab) VALUES("
        sTablas(20, 0) = "tblfactorServ"
        sTablas(20, 1) = "INSERT INTO tblfactorServ(idfactor,idservicio,idprodu01,factor) VALUES("
        sTablas(21, 0) = "tblFormulas"
        sTablas(21, 1) = "INSERT INTO tblFormulas(idformula,idnomform,formula) VALUES("
        sTablas(22, 0) = "tblgextras"
        sTablas(22, 1) = "INSERT INTO tblgextras(idgtoext,codgtoext,nomgtoext,iunigtoext,tipogasto,ctacargo,ctaabono) VALUES("
        sTablas(23, 0) = "tblEtiqueta"
        sTablas(23, 1) = "INSERT INTO tblEtiqueta (id,col1,col2,col3,col4,col5,col6,col7,col8,col9,col10,col11,archivo,alto,tipo,descrip,abrevia) VALUES("
        sTablas(24, 0) = "tblcalendario"
        sTablas(24, 1) = "INSERT INTO tblcalendario (id,numsemana,diaini,diafin,anio,estado) VALUES("
        sTablas(25, 0) = "tbl00001tk"
        sTablas(25, 1) = "INSERT INTO tbl00001tk (iduser,paterno,materno,nombre,clave,totalopc,acceso,autoproces,email,clavec,servsmtp,puerto,seguridad,seg,depto_req) VALUES("
        sTablas(26, 0) = "tblaccesostks"
        sTablas(26, 1) = "INSERT INTO tblaccesostks(idcon,iduser,idacceso,operacion,edoitem) VALUES("
        sTablas(27, 0) = "tksmenu"
        sTablas(27, 1) = "INSERT INTO tksmenu(idmenu,nombrem,edom,idc,idmop,nameform,image,nomm,estado) VALUES("
        sTablas(28, 0) = "tblconfiguraciontk"
        sTablas(28, 1) = "INSERT INTO tblconfiguraciontk(ident,valor,descrip,validar,ctipodoc) VALUES("
        sTablas(29, 0) = "tblconceptostk"
        sTablas(29, 1) = "INSERT INTO tblconceptostk(ident,clave,descrip,depto,ctipodoc,valida) VALUES("

        ' PRutaEmpresa is read only once, here, so a later change to it does not reach this form.
        Me.rutaActual = FrmPrincipal.PRutaEmpresa

        ' inicializar el código
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger steps over this designer-style method instead of stopping in it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing when the form holds no designer components. When disposing
            ' is False, managed objects are left alone.
            If (disposing AndAlso components IsNot Nothing) Then
                components.Dispose()
            End If
        Finally
            ' Because this is in Finally, the base Form still disposes even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
