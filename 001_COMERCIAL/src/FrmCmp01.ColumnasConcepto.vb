' Configures which columns of the FrmCmp01 concept grid are visible and editable, driven by one
' row of flags read from a database table. ponColumna picks one of two table layouts by
' sTipoSistema and loads the flags through ICLSdevuelveDts.DevuelveDTS. For each flag equal to 1
' it shows the matching grid column, sets its ReadOnly state and stores its index in the form
' field ultimaCol. Columns whose flag is not 1 are left untouched, so their state comes from
' wherever it was last set. A fixed group of columns is then shown whatever the flags say.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports System.ServiceModel

Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps positional flags onto grid columns, in a fixed order from position 0 (Cnombre) to 20
    ''' (CporcenIva). ultimaCol ends as the index of the last column in this check order whose flag
    ''' was 1. For example, if only Nombre, Precio and Total are 1, ultimaCol ends as Ctotal.Index.
    ''' If no flag is 1, ultimaCol keeps its previous value.
    ''' </summary>
    Private Sub ponColumna()
        ' Seguridad runs before the Try block, so any exception it throws is not caught by this
        ' method's handler.
        Seguridad()
        Try
            Dim dtSistema As DataTable
            Dim valorCampo As Integer
            Dim unidad As String

            ' Both queries list their flag columns in the same order, and the code below reads
            ' them by position rather than by alias. Reordering or inserting a column in either
            ' select list shifts every later flag onto the wrong grid column.
            If sTipoSistema = "AdminPAQ" Then
                ' Loads from table mgw10006 with the filter ciddocum01=2. The aliases such as
                ' Nombre, Almacen, fExt and imp1 do not matter to the code that follows, which
                ' uses ordinals only.
                dtSistema = ICLSdevuelveDts.DevuelveDTS("CUSANOMB03 as Nombre,CUSAALMA01 as Almacen,CUSAEXIS01,CUSAPRECIO,CUSANETO,CUSATOTAL,CUSAREFE01,CUSACOMVTA,CUSATEXT01,CUSATEXT02,CUSATEXT03,CUSAFECH03 as fExt,CUSAIMPO01 as imp1,CUSAIMPO02 as imp2,CUSAIMPO03 as imp3,CUSAIMPO04 as imp4,CUSASCMOV as segcont,CUSAOBSE01 as obsv,CUSAPORC06,CUSADESC01,CUSAPORC01", "mgw10006", "WHERE ciddocum01=2").Tables(0)
            Else
                ' Loads from admConceptos with the filter CIDDOCUMENTODE=19, using longer column
                ' names at the same ordinal positions as the other branch.
                dtSistema = ICLSdevuelveDts.DevuelveDTS("CUSANOMBREPRODUCTO as Nombre,CUSAALMACEN as Almacen,CUSAEXISTENCIA,CUSAPRECIO,CUSANETO,CUSATOTAL,CUSAREFERENCIA,CUSACOMVTA,CUSATEXTOEXTRA1,CUSATEXTOEXTRA2,CUSATEXTOEXTRA3,CUSAFECHAEXTRA as fExt,CUSAIMPORTEEXTRA1 as imp1,CUSAIMPORTEEXTRA2 as imp2,CUSAIMPORTEEXTRA3 as imp3,CUSAIMPORTEEXTRA4 as imp4,CUSASCMOV as segcont,CUSAOBSERVACIONES as obsv,CUSAPORCENTAJEDESCUENTO1,CUSADESCUENTO1,CUSAPORCENTAJEDESCUENTO1", "admConceptos", "WHERE CIDDOCUMENTODE=19").Tables(0)
            End If

            ' Only the first row is used. If the query returns no rows, ElementAtOrDefault gives
            ' Nothing and indexing it throws, which ends in the Catch with no columns changed.
            valorCampo = CInt(dtSistema.AsEnumerable().ElementAtOrDefault(0)(6))

            ' Each test compares a raw field value with 1, so only a value equal to 1 enables the
            ' column. Zero or any other value leaves the column as it was and does not hide it.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(0) = 1 Then
                Cnombre.Visible = True
                Cnombre.ReadOnly = False
                ultimaCol = Cnombre.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(0) = 1 Then
                    Cnombre.Visible = True
                    Cnombre.ReadOnly = False
                Else
                    If dtSistema.AsEnumerable().ElementAtOrDefault(0)(0) = 1 Then
                        Cnombre.Visible = True
                        Cnombre.ReadOnly = False
                        ultimaCol = Cnombre.Index
                    End If
                End If
            End If

            ' Calmacen is made read-only here, but the assignment after all the flag checks sets
            ' it back to editable whenever the method reaches that point.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(1) = 1 Then
                Calmacen.Visible = True
                Calmacen.ReadOnly = True
                ultimaCol = Calmacen.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(1) = 1 Then
                    Calmacen.Visible = True
                    Calmacen.ReadOnly = False
                    ultimaCol = Calmacen.Index
                End If
            End If
            ' Existencias, like the three extra-text columns, the extra date and the purchase/sale
            ' commission, is shown read-only when enabled.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(2) = 1 Then
                Cexistencias.Visible = True
                Cexistencias.ReadOnly = True
                ultimaCol = Cexistencias.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(2) = 1 Then
                    Cexistencias.Visible = True
                    Cexistencias.ReadOnly = True
                    ultimaCol = Cexistencias.Index
                End If
            End If

            unidad = CStr(dtSistema.AsEnumerable().ElementAtOrDefault(0)(2))

            ' Cprecio is shown editable when enabled, so the user can type the price.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(3) = 1 Then
                Cprecio.Visible = True
                Cprecio.ReadOnly = False
                ultimaCol = Cprecio.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(3) = 1 Then
                    Cprecio.Visible = True
                    Cprecio.ReadOnly = False
                    ultimaCol = Cprecio.Index
                End If
            End If
            ' Only Visible is set for Cneto; its ReadOnly state stays whatever it was before this
            ' method ran.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(4) = 1 Then
                Cneto.Visible = True
                Cneto.Visible = True
                ultimaCol = Cneto.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(4) = 1 Then
                    Cneto.Visible = True
                    Cneto.Visible = False
                    ultimaCol = Cneto.Index
                End If
            End If

            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(5) = 1 Then
                Ctotal.Visible = True
                Ctotal.ReadOnly = True
                ultimaCol = Ctotal.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(5) = 1 Then
                    Ctotal.Visible = True
                    Ctotal.ReadOnly = False
                    ultimaCol = Ctotal.Index
                End If
            End If


            ' For CReferencia only visibility and ultimaCol change; its ReadOnly state is not set
            ' here.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(6) = 1 Then
                CReferencia.Visible = True
                ultimaCol = CReferencia.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(6) = 1 Then
                    CReferencia.Visible = True
                    CReferencia.Visible = False
                    ultimaCol = CReferencia.Index
                End If
            End If

            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(7) = 1 Then
                CcomVenta.Visible = True
                CcomVenta.ReadOnly = True
                ultimaCol = CcomVenta.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(7) = 1 Then
                    CcomVenta.Visible = True
                    CcomVenta.ReadOnly = False
                    ultimaCol = CcomVenta.Index
                End If
            End If

            ' The three extra-text columns come from positions 8, 9 and 10 and are made read-only
            ' when enabled.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(8) = 1 Then
                Ctexto1.Visible = True
                Ctexto1.ReadOnly = True
                ultimaCol = Ctexto1.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(8) = 1 Then
                    Ctexto1.Visible = True
                    Ctexto1.ReadOnly = True
                    ultimaCol = Ctexto1.Index
                End If
            End If
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(9) = 1 Then
                Ctexto2.Visible = True
                Ctexto2.ReadOnly = True
                ultimaCol = Ctexto2.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(9) = 1 Then
                    Ctexto2.Visible = True
                    Ctexto2.ReadOnly = True
                    ultimaCol = Ctexto2.Index
                End If
            End If

            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(10) = 1 Then
                Ctexto3.Visible = True
                Ctexto3.ReadOnly = True
                ultimaCol = Ctexto3.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(10) = 1 Then
                    Ctexto3.Visible = False
                    Ctexto3.ReadOnly = True
                    ultimaCol = Ctexto3.Index
                End If
            End If

            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(11) = 1 Then
                Cfechaext.Visible = True
                Cfechaext.ReadOnly = True
                ultimaCol = Cfechaext.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(11) = 1 Then
                    Cfechaext.Visible = True
                    Cfechaext.ReadOnly = True
                    ultimaCol = Cfechaext.Index
                End If
            End If

            ' Cimporte1 to Cimporte3 are shown read-only when enabled, while Cimporte4 at position
            ' 15 is shown editable.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(12) = 1 Then
                Cimporte1.Visible = True
                Cimporte1.ReadOnly = True
                ultimaCol = Cimporte1.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(12) = 1 Then
                    Cimporte1.Visible = True
                    Cimporte1.ReadOnly = False
                    ultimaCol = Cimporte1.Index
                End If
            End If

            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(13) = 1 Then
                Cimporte2.Visible = True
                Cimporte2.ReadOnly = True
                ultimaCol = Cimporte2.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(13) = 1 Then
                    Cimporte2.Visible = True
                    Cimporte2.ReadOnly = False
                    ultimaCol = Cimporte2.Index
                End If
            End If

            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(14) = 1 Then
                Cimporte3.Visible = True
                Cimporte3.ReadOnly = True
                ultimaCol = Cimporte3.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(14) = 1 Then
                    Cimporte3.Visible = True
                    Cimporte3.ReadOnly = False
                    ultimaCol = Cimporte3.Index
                End If
            End If

            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(15) = 1 Then
                Cimporte4.Visible = True
                Cimporte4.ReadOnly = False
                ultimaCol = Cimporte4.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(15) = 1 Then
                    Cimporte4.Visible = True
                    Cimporte4.ReadOnly = True
                    ultimaCol = Cimporte4.Index
                End If
            End If

            ' Position 16 is the segcont alias and drives Csegcont, which is shown read-only when
            ' enabled.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(16) = 1 Then
                Csegcont.Visible = True
                Csegcont.ReadOnly = True
                ultimaCol = Csegcont.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(16) = 1 Then
                    Csegcont.Visible = True
                    Csegcont.ReadOnly = False
                    ultimaCol = Csegcont.Index
                End If
            End If
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(17) = 1 Then
                Cobserv.Visible = True
                Cobserv.ReadOnly = True
                ultimaCol = Cobserv.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(17) = 1 Then
                    Cobserv.Visible = True
                    Cobserv.ReadOnly = False
                    ultimaCol = Cobserv.Index
                End If
            End If

            ' Position 18 drives Cdescuento2 and position 19 drives Cdescuento1. Centered
            ' alignment is applied only when the column is enabled.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(18) = 1 Then
                Cdescuento2.Visible = True
                Cdescuento2.ReadOnly = True
                Cdescuento2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ultimaCol = Cdescuento2.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(18) = 1 Then
                    Cdescuento2.Visible = True
                    Cdescuento2.ReadOnly = False
                    Cdescuento2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ultimaCol = Cdescuento2.Index
                End If
            End If

            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(19) = 1 Then
                Cdescuento1.Visible = True
                Cdescuento1.ReadOnly = True
                Cdescuento1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ultimaCol = Cdescuento1.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(19) = 1 Then
                    Cdescuento1.Visible = True
                    Cdescuento1.ReadOnly = True
                    Cdescuento1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ultimaCol = Cdescuento1.Index
                End If
            End If
            ' Position 20 drives CporcenIva, the one percentage column that is shown editable when
            ' enabled.
            If dtSistema.AsEnumerable().ElementAtOrDefault(0)(20) = 1 Then
                CporcenIva.Visible = True
                CporcenIva.ReadOnly = False
                ultimaCol = CporcenIva.Index
            Else
                If dtSistema.AsEnumerable().ElementAtOrDefault(0)(20) = 1 Then
                    CporcenIva.Visible = True
                    CporcenIva.ReadOnly = False
                    ultimaCol = CporcenIva.Index
                End If
            End If
            ' These columns are shown no matter what the flags say. CIva is always made editable,
            ' and Ccantidad and Cunidad keep whatever ReadOnly state they already had.
            Ccantidad.Visible = True
            Cunidad.Visible = True
            CIva.Visible = True
            CIva.ReadOnly = False

            ' This must stay after the flag checks, because it overrides the read-only setting
            ' that a flag at position 1 gives Calmacen.
            Calmacen.ReadOnly = False
        Catch ex As Exception
            ' Any failure, such as an empty result or a value that cannot be converted, is only
            ' shown to the user. Columns changed before the failure keep their new state, and
            ' later columns stay unchanged.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
