' Switches one shared set of grid columns, C01 to C22, between report layouts by rewriting each
' column's heading and visibility. Each method is one layout. It names the columns its report
' uses, then blanks and hides the trailing ones, so what a column means depends on the last layout
' applied. Only gridConsumos writes C21 and C22. The other four leave those two columns as they
' were, so what they show depends on the order in which the layouts are called.
Option Strict Off
Option Explicit On
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Math
Imports Control_Procesos.ClsRecurso
Partial Public Class FrmRpCos01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Consumption layout, the widest one. C01 to C20 hold the order folio and date, then two code
    ''' and description pairs (component, then raw material), then the process code and name. After
    ''' that come quantities, returns, net amounts, cost and totals. It is the only layout that
    ''' writes C21 and C22, so calling it puts every column into a known state.
    ''' </summary>
    Private Sub gridConsumos()
        C01.HeaderText = "Folio OP/P" : C01.Visible = True
        C02.HeaderText = "Fecha OP/P" : C02.Visible = True
        C03.HeaderText = "Código" : C03.Visible = True
        C04.HeaderText = "Componente" : C04.Visible = True
        C05.HeaderText = "Código" : C05.Visible = True
        C06.HeaderText = "Materia Prima" : C06.Visible = True
        C07.HeaderText = "Cod. Proceso" : C07.Visible = True
        C08.HeaderText = "Proceso" : C08.Visible = True
        ' From here the values come as base then factor pairs: C09/C10, C11/C12, C13/C14, C16/C17
        ' and C18/C19. The unit in C15 is the one column that breaks the pairing.
        C09.HeaderText = "Cantidad Base" : C09.Visible = True
        C10.HeaderText = "Cantidad factor" : C10.Visible = True
        C11.HeaderText = "Devoluciones Base" : C11.Visible = True
        C12.HeaderText = "Devoluciones Factor" : C12.Visible = True
        C13.HeaderText = "Neto Base" : C13.Visible = True
        C14.HeaderText = "Neto Factor" : C14.Visible = True
        C15.HeaderText = "Unidad" : C15.Visible = True
        C16.HeaderText = "Costo Base" : C16.Visible = True
        C17.HeaderText = "Costo Factor" : C17.Visible = True
        C18.HeaderText = "Total Base" : C18.Visible = True
        C19.HeaderText = "Total Factor" : C19.Visible = True
        C20.HeaderText = "Parcialidades" : C20.Visible = True
        ' This is the only place where C21 and C22 are blanked and hidden.
        C21.HeaderText = "" : C21.Visible = False
        C22.HeaderText = "" : C22.Visible = False
    End Sub

    ''' <summary>
    ''' Real against estimated consumption layout. It sets only C01 to C20. C21 and C22 keep the
    ''' heading and visibility left by the previous layout.
    ''' </summary>
    Private Sub gridRealConsumo()
        C01.HeaderText = "Ord Prod" : C01.Visible = True
        C02.HeaderText = "Código" : C02.Visible = True
        C03.HeaderText = "Producto" : C03.Visible = True
        C04.HeaderText = "Cód. Insumo" : C04.Visible = True
        C05.HeaderText = "Insumos" : C05.Visible = True
        ' C06 to C12 compare quantities: real consumed, reserved and returns give a subtotal,
        ' which is set against the estimate with a difference and a percentage. C13 to C16 repeat
        ' the same comparison in cost.
        C06.HeaderText = "Real Consumido" : C06.Visible = True
        C07.HeaderText = "Reservado" : C07.Visible = True
        C08.HeaderText = "Devoluciones" : C08.Visible = True
        C09.HeaderText = "SubTotal" : C09.Visible = True
        C10.HeaderText = "Estimado" : C10.Visible = True
        C11.HeaderText = "Diferencia" : C11.Visible = True
        C12.HeaderText = "%" : C12.Visible = True
        C13.HeaderText = "Costo Real" : C13.Visible = True
        C14.HeaderText = "Costo Estimado" : C14.Visible = True
        C15.HeaderText = "Costo Diferencia" : C15.Visible = True
        C16.HeaderText = "Costo %" : C16.Visible = True
        ' Sixteen columns are used, so C17 to C20 are blanked and hidden.
        C17.HeaderText = "" : C17.Visible = False
        C18.HeaderText = "" : C18.Visible = False
        C19.HeaderText = "" : C19.Visible = False
        C20.HeaderText = "" : C20.Visible = False
    End Sub

    ''' <summary>
    ''' Delivered production layout. It sets only C01 to C20, so C21 and C22 keep whatever the
    ''' previous layout left on them.
    ''' </summary>
    Private Sub gridEntregas()
        C01.HeaderText = "Ord Prod" : C01.Visible = True
        C02.HeaderText = "Cod Prod" : C02.Visible = True
        C03.HeaderText = "Prod  Comp" : C03.Visible = True
        C04.HeaderText = "Tipo costo" : C04.Visible = True
        C05.HeaderText = "Lote Comercial" : C05.Visible = True
        C06.HeaderText = "Lote Productivo" : C06.Visible = True
        ' The serial column gets a heading but stays hidden in this layout.
        C07.HeaderText = "Serie" : C07.Visible = False
        C08.HeaderText = "Cantidad a Producir" : C08.Visible = True
        C09.HeaderText = "Reservado" : C09.Visible = True
        C10.HeaderText = "Cantidad Entregada" : C10.Visible = True
        C11.HeaderText = "Unidad" : C11.Visible = True
        C12.HeaderText = "Costo" : C12.Visible = True
        C13.HeaderText = "Total" : C13.Visible = True
        ' Only thirteen columns are used, so C14 to C20 are blanked and hidden.
        C14.HeaderText = "" : C14.Visible = False
        C15.HeaderText = "" : C15.Visible = False
        C16.HeaderText = "" : C16.Visible = False
        C17.HeaderText = "" : C17.Visible = False
        C18.HeaderText = "" : C18.Visible = False
        C19.HeaderText = "" : C19.Visible = False
        C20.HeaderText = "" : C20.Visible = False
    End Sub

    ''' <summary>
    ''' Shortage layout. C01 to C14 hold the order, component and raw material codes with their
    ''' names, and the process. They then hold the required, reserved, still-to-consume, returned
    ''' and subtotal quantities, followed by unit and cost. It does not write C21 or C22, so those
    ''' columns stay shown or hidden as the previous layout left them.
    ''' </summary>
    Private Sub gridFaltantes()
        C01.HeaderText = "Orden Producción" : C01.Visible = True
        C02.HeaderText = "Código" : C02.Visible = True
        C03.HeaderText = "Componente" : C03.Visible = True
        C04.HeaderText = "Cod Insumos" : C04.Visible = True
        C05.HeaderText = "Insumos" : C05.Visible = True
        C06.HeaderText = "Cod Proceso" : C06.Visible = True
        C07.HeaderText = "Proceso" : C07.Visible = True
        C08.HeaderText = "Cantidad Requerida" : C08.Visible = True
        C09.HeaderText = "Reservado" : C09.Visible = True
        C10.HeaderText = "Cantidad por Consumir" : C10.Visible = True
        C11.HeaderText = "Devoluciones" : C11.Visible = True
        C12.HeaderText = "SubTotal" : C12.Visible = True
        C13.HeaderText = "Unidad" : C13.Visible = True
        C14.HeaderText = "Costo" : C14.Visible = True
        ' Fourteen columns are used, so C15 to C20 are blanked and hidden.
        C15.HeaderText = "" : C15.Visible = False
        C16.HeaderText = "" : C16.Visible = False
        C17.HeaderText = "" : C17.Visible = False
        C18.HeaderText = "" : C18.Visible = False
        C19.HeaderText = "" : C19.Visible = False
        C20.HeaderText = "" : C20.Visible = False
    End Sub

    ''' <summary>
    ''' Service charges layout. It sets only C01 to C20, so C21 and C22 keep whatever the previous
    ''' layout left on them.
    ''' </summary>
    Private Sub gridServicios()
        ' The production order folio and date come first, followed by the movement folio and date,
        ' and then the product or service line.
        C01.HeaderText = "Folio OP/P" : C01.Visible = True
        C02.HeaderText = "Fecha OP/P" : C02.Visible = True
        C03.HeaderText = "Folio Mov" : C03.Visible = True
        C04.HeaderText = "Fecha Mov" : C04.Visible = True
        C05.HeaderText = "Código" : C05.Visible = True
        C06.HeaderText = "Producto/Servicio" : C06.Visible = True
        C07.HeaderText = "Costo" : C07.Visible = True
        C08.HeaderText = "Cantidad" : C08.Visible = True
        C09.HeaderText = "Total" : C09.Visible = True
        C10.HeaderText = "Tipo de movimiento" : C10.Visible = True
        C11.HeaderText = "Estatus" : C11.Visible = True
        ' Eleven columns are used, so C12 to C20 are blanked and hidden.
        C12.HeaderText = "" : C12.Visible = False
        C13.HeaderText = "" : C13.Visible = False
        C14.HeaderText = "" : C14.Visible = False
        C15.HeaderText = "" : C15.Visible = False
        C16.HeaderText = "" : C16.Visible = False
        C17.HeaderText = "" : C17.Visible = False
        C18.HeaderText = "" : C18.Visible = False
        C19.HeaderText = "" : C19.Visible = False
        C20.HeaderText = "" : C20.Visible = False
    End Sub

End Class
