' Sets which columns of the line-item grid are shown and which can be edited, based on the system
' edition in OdbConnection.sTipoSistema, and records in ultimaCol the index of a column that was
' switched on. For AdminPAQ and "LORLEREL I COMERCIAL" it reads one settings row for the concept
' iIdConcep through IClsDevuelveDts.DevuelveDTS. It then maps each of the row's 22 values, by
' position, onto one grid column using the numeric codes tested in each block. For "LORLEREL I
' COMERCIAL PRO" it applies a fixed layout without any query, and any other edition string leaves
' the grid as it was. Columns are only ever switched on, never hidden, so anything a block does
' not set keeps its earlier state.
Imports System.Math
Imports Core.Comunes
Imports Core.Extensiones
Imports Core.Systems
Imports System.Data.SqlClient

Partial Public Class FrmVts08
    Inherits Form

    ''' <summary>
    ''' The two edition blocks run in sequence and cannot both apply, because each compares exact
    ''' strings. Columns are handled in a fixed order, and each column made visible overwrites
    ''' ultimaCol. ultimaCol therefore ends holding the index of the last column switched on in this
    ''' sequence. If no column qualifies, it keeps its previous value.
    ''' </summary>
    Private Sub inicializaConcepto()
        '***********************************************************************
        '* establece en que columnas del grid se deben colocar los datos
        '***********************************************************************
        If OdbConnection.sTipoSistema = "AdminPAQ" Or OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            ' Only the first row is read, and only by column position. The query must therefore
            ' return at least one row for iIdConcep, and both select lists must keep the same
            ' column order.
            Dim dtbParam As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' AdminPAQ keeps concept settings in mgw10006, filtered by cidconce01. The 22
                ' selected columns become positions 0 to 21 below; for example, position 3
                ' (CUSAPRECIO) drives the price column. The aliases are never read by name in this
                ' method.
                dtbParam = IClsDevuelveDts.DevuelveDTS("CUSANOMB03 as Nombre,CUSAALMA01 as Almacen,CUSAEXIS01,CUSAPRECIO,CUSANETO,CUSATOTAL,CUSAREFE01,CUSACOMVTA," &
                        "CUSATEXT01,CUSATEXT02,CUSATEXT03,CUSAFECH03 as fExt,CUSAIMPO01 as imp1,CUSAIMPO02 as imp2,CUSAIMPO03 as imp3,CUSAIMPO04 as imp4," &
                        "CUSASCMOV as segcont,CUSAOBSE01 as obsv,CUSAPORC06,CUSADESC01,CUSAPORC01,cusaimpu01", "mgw10006", "WHERE cidconce01=" & iIdConcep, 0).Tables(0)
            Else
                ' Same 22 settings, read from admConceptos with longer column names. The order
                ' must match the AdminPAQ list exactly, because the blocks below index by
                ' position. For example, position 18 is CUSAPORCENTAJEDESCUENTO1 here and
                ' CUSAPORC06 there, and both feed Cdescuento2.
                dtbParam = IClsDevuelveDts.DevuelveDTS("CUSANOMBREPRODUCTO as Nombre,CUSAALMACEN as Almacen,CUSAEXISTENCIA,CUSAPRECIO,CUSANETO,CUSATOTAL,CUSAREFERENCIA,CUSACOMVTA," &
                        "CUSATEXTOEXTRA1,CUSATEXTOEXTRA2,CUSATEXTOEXTRA3,CUSAFECHAEXTRA as fExt,CUSAIMPORTEEXTRA1 as imp1,CUSAIMPORTEEXTRA2 as imp2,CUSAIMPORTEEXTRA3" &
                        " as imp3,CUSAIMPORTEEXTRA4 as imp4,CUSASCMOV as segcont,CUSAOBSERVACIONES as obsv,CUSAPORCENTAJEDESCUENTO1,CUSADESCUENTO1,CUSAPORCENTAJEIMPUESTO1,cusaimpuesto1", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=" & iIdConcep, 0).Tables(0)
            End If

            '*****************************************
            '* ALMACEN POR CONCEPTO
            '*****************************************
            Dim iAlm As Integer = CInt(dtbParam(0)(1))
            '***********************************************************************
            ' - NOMBRE PRODUCTO
            '***********************************************************************
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Only AdminPAQ lets setting 0 decide the name column. Code 3 shows it read-only
                ' and 4 shows it editable; any other value leaves Cnombre and ultimaCol untouched.
                If dtbParam(0)(0) = 3 Then
                    Cnombre.Visible = True
                    Cnombre.ReadOnly = True
                    ultimaCol = Cnombre.Index
                Else
                    If dtbParam(0)(0) = 4 Then
                        Cnombre.Visible = True
                        Cnombre.ReadOnly = False
                        ultimaCol = Cnombre.Index
                    End If
                End If
            Else
                ' This edition ignores setting 0 and always shows the name as read-only.
                Cnombre.Visible = True
                Cnombre.ReadOnly = True
                ultimaCol = Cnombre.Index
            End If
            '******************************************************
            ' - ALMACEN
            '******************************************************************************
            If dtbParam(0)(1) = 3 Then
                ' Codes 3 and 28 both give the same result for the warehouse setting: visible and
                ' read-only. No code here makes Calmacen editable.
                Calmacen.Visible = True
                Calmacen.ReadOnly = True
                ultimaCol = Calmacen.Index
            ElseIf dtbParam(0)(1) = 28 Then
                Calmacen.Visible = True
                Calmacen.ReadOnly = True
                ultimaCol = Calmacen.Index
            End If

            '******************************************
            ' - EXISTENCIA
            '******************************************
            If dtbParam(0)(2) = 3 Then
                ' For stock, 3 means read-only and 12 means editable. Each setting has its own
                ' pair of codes, so a block copied for a new column needs the codes that setting
                ' actually uses.
                Cexistencias.Visible = True
                Cexistencias.ReadOnly = True
                ultimaCol = Cexistencias.Index
            ElseIf dtbParam(0)(2) = 12 Then
                Cexistencias.Visible = True
                Cexistencias.ReadOnly = False
                ultimaCol = Cexistencias.Index
            End If
            '******************************************
            ' - PRECIOS
            '******************************************
            Dim s As String = dtbParam(0)(3)
            ' listaPre is compared as a string, and the Or means a value of "False" forces price
            ' to read-only whatever setting 3 holds. Example: setting 4 with listaPre "False"
            ' gives a read-only price, while setting 4 with listaPre "True" reaches the Else and
            ' becomes editable.
            If dtbParam(0)(3) = 3 Or listaPre = "False" Then
                Cprecio.Visible = True
                Cprecio.ReadOnly = True
                ultimaCol = Cprecio.Index
            Else
                If dtbParam(0)(3) = 4 Then
                    Cprecio.Visible = True
                    Cprecio.ReadOnly = False
                    ultimaCol = Cprecio.Index
                End If
            End If
            '******************************************
            ' - NETO
            '******************************************
            If dtbParam(0)(4) = 5 Then
                ' Net uses 5 for read-only and 28 for editable, a different pair from total's 3
                ' and 4.
                Cneto.Visible = True
                Cneto.ReadOnly = True
                ultimaCol = Cneto.Index
            ElseIf dtbParam(0)(4) = 28 Then
                Cneto.Visible = True
                Cneto.ReadOnly = False
                ultimaCol = Cneto.Index
            End If
            '***********************************************************************
            ' - TOTAL
            '***********************************************************************
            If dtbParam(0)(5) = 3 Then
                Ctotal.Visible = True
                Ctotal.ReadOnly = True
                ultimaCol = Ctotal.Index
            ElseIf dtbParam(0)(5) = 4 Then
                Ctotal.Visible = True
                Ctotal.ReadOnly = False
                ultimaCol = Ctotal.Index
            End If
            '***********************************************************************
            ' - REFERENCIA
            '***********************************************************************
            If dtbParam(0)(6) = 3 Then
                CReferencia.Visible = True
                CReferencia.ReadOnly = True
                ultimaCol = CReferencia.Index
            ElseIf dtbParam(0)(6) = 28 Then
                ' Code 28 shows the reference column but never sets ReadOnly. Editability then
                ' comes from the column's prior state; an earlier call that received code 3 will
                ' have left it read-only.
                CReferencia.Visible = True
                ultimaCol = CReferencia.Index
            End If

            '***********************************************************************
            ' - COMISIONISTA
            '***********************************************************************
            If dtbParam(0)(7) = 3 Then
                ' Commission uses the common pair: 3 for read-only, 4 for editable.
                CcomVenta.Visible = True
                CcomVenta.ReadOnly = True
                ultimaCol = CcomVenta.Index
            ElseIf dtbParam(0)(7) = 4 Then
                CcomVenta.Visible = True
                CcomVenta.ReadOnly = False
                ultimaCol = CcomVenta.Index
            End If
            ' TEXTO1
            If dtbParam(0)(8) = 3 Then
                Ctexto1.Visible = True
                Ctexto1.ReadOnly = True
                ultimaCol = Ctexto1.Index
            ElseIf dtbParam(0)(8) = 4 Then
                Ctexto1.Visible = True
                Ctexto1.ReadOnly = False
                ultimaCol = Ctexto1.Index
            End If

            ' TEXTO2
            If dtbParam(0)(9) = 3 Then
                Ctexto2.Visible = True
                Ctexto2.ReadOnly = True
                ultimaCol = Ctexto2.Index
            ElseIf dtbParam(0)(9) = 4 Then
                Ctexto2.Visible = True
                Ctexto2.ReadOnly = False
                ultimaCol = Ctexto2.Index
            End If
            ' TEXTO3
            If dtbParam(0)(10) = 5 Then
                ' Text 3 uses 5 for read-only, whereas texts 1 and 2 use 3. Editable is 4 for all
                ' three.
                Ctexto3.Visible = True
                Ctexto3.ReadOnly = True
                ultimaCol = Ctexto3.Index
            ElseIf dtbParam(0)(10) = 4 Then
                Ctexto3.Visible = True
                Ctexto3.ReadOnly = False
                ultimaCol = Ctexto3.Index
            End If
            ' FECHA
            If dtbParam(0)(11) = 5 Then
                ' The extra date follows text 3's codes: 5 for read-only, 4 for editable.
                Cfechaext.Visible = True
                Cfechaext.ReadOnly = True
                ultimaCol = Cfechaext.Index
            ElseIf dtbParam(0)(11) = 4 Then
                Cfechaext.Visible = True
                Cfechaext.ReadOnly = False
                ultimaCol = Cfechaext.Index
            End If
            ' IMPORTE 1
            If dtbParam(0)(12) = 5 Then
                ' Amount codes vary by field. Amount 1 uses 5 and 28, amounts 2 and 3 use 3 or 5
                ' with 4, and amount 4 uses 3 and 28.
                Cimporte1.Visible = True
                Cimporte1.ReadOnly = True
                ultimaCol = Cimporte1.Index
            ElseIf dtbParam(0)(12) = 28 Then
                Cimporte1.Visible = True
                Cimporte1.ReadOnly = False
                ultimaCol = Cimporte1.Index
            End If

            ' IMPORTE 2
            If dtbParam(0)(13) = 3 Then
                Cimporte2.Visible = True
                Cimporte2.ReadOnly = True
                ultimaCol = Cimporte2.Index
            ElseIf dtbParam(0)(13) = 4 Then
                Cimporte2.Visible = True
                Cimporte2.ReadOnly = False
                ultimaCol = Cimporte2.Index
            End If
            ' IMPORTE 3
            If dtbParam(0)(14) = 5 Then
                Cimporte3.Visible = True
                Cimporte3.ReadOnly = True
                ultimaCol = Cimporte3.Index
            ElseIf dtbParam(0)(14) = 4 Then
                Cimporte3.Visible = True
                Cimporte3.ReadOnly = False
                ultimaCol = Cimporte3.Index
            End If
            ' IMPORTE 4
            If dtbParam(0)(15) = 3 Then
                Cimporte4.Visible = True
                Cimporte4.ReadOnly = True
                ultimaCol = Cimporte4.Index
            ElseIf dtbParam(0)(15) = 28 Then
                Cimporte4.Visible = True
                Cimporte4.ReadOnly = False
                ultimaCol = Cimporte4.Index
            End If

            '***********************************************************************
            ' - SEGUIMIENTO DE CONTROL
            '***********************************************************************
            If dtbParam(0)(16) = 3 Then
                ' Both codes make Csegcont editable, so the tracking setting only decides whether
                ' the column is shown.
                Csegcont.Visible = True
                Csegcont.ReadOnly = False
                ultimaCol = Csegcont.Index
            ElseIf dtbParam(0)(16) = 4 Then
                Csegcont.Visible = True
                Csegcont.ReadOnly = False
                ultimaCol = Csegcont.Index
            End If

            '***********************************************************************
            ' - OBSERVACIONES
            '***********************************************************************
            If dtbParam(0)(17) = 3 Then
                ' Observations use 3 for read-only and 4 for editable.
                Cobserv.Visible = True
                Cobserv.ReadOnly = True
                ultimaCol = Cobserv.Index
            ElseIf dtbParam(0)(17) = 4 Then
                Cobserv.Visible = True
                Cobserv.ReadOnly = False
                ultimaCol = Cobserv.Index
            End If
            '******************************************************
            ' - DESCUENTO 2
            '******************************************************************************
            If dtbParam(0)(18) = 5 Then
                ' Discount columns are right-aligned whenever they are shown, both here and in the
                ' PRO layout. Position 18 feeds Cdescuento2 and position 19 feeds Cdescuento1.
                Cdescuento2.Visible = True
                Cdescuento2.ReadOnly = True
                Cdescuento2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ultimaCol = Cdescuento2.Index
            ElseIf dtbParam(0)(18) = 4 Then
                Cdescuento2.Visible = True
                Cdescuento2.ReadOnly = False
                Cdescuento2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ultimaCol = Cdescuento2.Index
            End If
            '******************************************************
            ' - DESCUENTO 1
            '******************************************************************************
            If dtbParam(0)(19) = 5 Then
                Cdescuento1.Visible = True
                Cdescuento1.ReadOnly = True
                Cdescuento1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ultimaCol = Cdescuento1.Index
            ElseIf dtbParam(0)(19) = 4 Then
                Cdescuento1.Visible = True
                Cdescuento1.ReadOnly = False
                Cdescuento1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ultimaCol = Cdescuento1.Index
            End If
            '******************************************************
            ' - PORCENTAJE DE IVA
            '******************************************************************************
            If dtbParam(0)(20) = 3 Then
                ' Codes 3 and 4 both make the VAT percentage editable, so the setting only
                ' controls visibility.
                CporcenIva.Visible = True
                CporcenIva.ReadOnly = False
                ultimaCol = CporcenIva.Index
            ElseIf dtbParam(0)(20) = 4 Then
                CporcenIva.Visible = True
                CporcenIva.ReadOnly = False
                ultimaCol = CporcenIva.Index
            End If

            '******************************************************
            ' - IVA
            '******************************************************************************
            If dtbParam(0)(21) = 3 Then
                ' The VAT amount is read-only under both codes. Unlike every other setting, it
                ' never updates ultimaCol, so it is never the recorded column.
                CIva.Visible = True
                CIva.ReadOnly = True
            Else
                If dtbParam(0)(21) = 4 Then
                    CIva.Visible = True
                    CIva.ReadOnly = True
                End If
            End If
            ' Quantity and unit are shown unconditionally once the settings are applied, without
            ' updating ultimaCol, so ultimaCol still points at the last setting column switched
            ' on.
            Ccantidad.Visible = True
            Cunidad.Visible = True
        End If

        ' This is a separate If rather than an ElseIf. The edition names are compared for
        ' equality, so "LORLEREL I COMERCIAL PRO" never enters the block above and no settings are
        ' queried for it.
        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL PRO" Then
            'NOMBRE
            Cnombre.Visible = True
            ' The PRO edition sets a fixed layout in the same column order as above. Every listed
            ' column is shown without reading any concept settings.
            Cnombre.ReadOnly = True
            ultimaCol = Cnombre.Index
            'ALMACEN
            Calmacen.Visible = True
            ' Unlike the queried editions, the warehouse column is editable here.
            Calmacen.ReadOnly = False
            ultimaCol = Calmacen.Index
            'EXISTENCIA
            Cexistencias.Visible = True
            Cexistencias.ReadOnly = False
            ultimaCol = Cexistencias.Index
            'PRECIO
            Cprecio.Visible = True
            Cprecio.ReadOnly = False
            ultimaCol = Cprecio.Index
            'NETO
            Cneto.Visible = True
            Cneto.ReadOnly = False
            ultimaCol = Cneto.Index
            'TOTAL
            Ctotal.Visible = True
            Ctotal.ReadOnly = False
            ultimaCol = Ctotal.Index
            'REFERENCIA
            CReferencia.Visible = True
            ' ReadOnly for CReferencia is not set in this layout either, so its editability
            ' depends on earlier configuration.
            ultimaCol = CReferencia.Index
            'COMISIONISTA
            CcomVenta.Visible = True
            CcomVenta.ReadOnly = False
            ultimaCol = CcomVenta.Index

            ' After the name, only text 1, text 3, the extra date and amount 2 are fixed
            ' read-only. Every other column that gets a ReadOnly setting in this block is
            ' editable.
            Ctexto1.Visible = True
            Ctexto1.ReadOnly = True
            ultimaCol = Ctexto1.Index

            Ctexto2.Visible = True
            Ctexto2.ReadOnly = False
            ultimaCol = Ctexto2.Index

            Ctexto3.Visible = True
            Ctexto3.ReadOnly = True
            ultimaCol = Ctexto3.Index

            Cfechaext.Visible = True
            Cfechaext.ReadOnly = True
            ultimaCol = Cfechaext.Index

            Cimporte1.Visible = True
            Cimporte1.ReadOnly = False
            ultimaCol = Cimporte1.Index

            Cimporte2.Visible = True
            Cimporte2.ReadOnly = True
            ultimaCol = Cimporte2.Index

            Cimporte3.Visible = True
            Cimporte3.ReadOnly = False
            ultimaCol = Cimporte3.Index

            Cimporte4.Visible = True
            Cimporte4.ReadOnly = False
            ultimaCol = Cimporte4.Index

            Csegcont.Visible = True
            Csegcont.ReadOnly = False
            ultimaCol = Csegcont.Index

            Cobserv.Visible = True
            Cobserv.ReadOnly = False
            ultimaCol = Cobserv.Index

            Cdescuento2.Visible = True
            Cdescuento2.ReadOnly = False
            Cdescuento2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ultimaCol = Cdescuento2.Index

            Cdescuento1.Visible = True
            Cdescuento1.ReadOnly = False
            Cdescuento1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ultimaCol = Cdescuento1.Index

            ' No later step in this block assigns ultimaCol, so for the PRO edition it always ends
            ' at CporcenIva.Index.
            CporcenIva.Visible = True
            CporcenIva.ReadOnly = False
            ultimaCol = CporcenIva.Index

            ' The VAT amount is editable in this edition, whereas the queried editions always make
            ' it read-only.
            CIva.Visible = True
            CIva.ReadOnly = False

            ' As in the queried editions, quantity and unit are shown last and do not change
            ' ultimaCol.
            Ccantidad.Visible = True
            Cunidad.Visible = True
        End If
    End Sub

End Class
