' Numbers the rows of the product-structure table dttEstrucProducto in depth-first order, writing
' a running sequence into each row's IDENT column. The work runs in the DoWork handler of
' bgwExplosion, so it runs on the background worker's thread and edits the shared table in place.
' The table must already hold PADRE, CODIGO, COMP_MT and IDENT columns before the worker starts.
' Rows whose trimmed PADRE is "0" are roots, and each lower level is found by matching a row's
' PADRE against the CODIGO of the row numbered just above it, down to ten levels.
Imports System.Data.SqlClient
Imports COMERCIAL.BibliotecaComercial
Imports Newtonsoft.Json.Linq
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms

Partial Public Class FrmIng13
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The tree is walked with ten hand-nested loops instead of recursion, and each loop scans the
    ''' whole table from row 0. Siblings are therefore numbered in table row order, and every
    ''' matched row costs one full pass over the table at the next level. Take roots A and E, where
    ''' A has children B and C and B has child D, stored in that order: the result is A=1, B=2, D=3,
    ''' C=4, E=5.
    ''' </summary>
    Private Sub bgwExplosion_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwExplosion.DoWork
        Try
            Dim padre As String = "", nombpadre As String = ""
            ' codig1 to codig8 hold the CODIGO of the row just numbered at each depth and are
            ' overwritten on every match. The child scan one level down compares PADRE against
            ' that value, so each variable only has meaning inside the loop that set it.
            Dim codig As String = "", codig1 As String = "", codig2 As String = "", codig3 As String = "", codig4 As String = "", codig5 As String = "", codig6 As String = "", codig7 As String = "", codig8 As String = "", codig9 As String = ""
            ' A single counter is shared by every level, which gives pre-order numbering: a parent
            ' takes its number before the descendants found beneath it.
            Dim iden As Integer = 0
            ' This outer pass only picks out roots; other rows get numbers only when they are
            ' reached from a root above them. A row whose parent chain never leads to a "0" row
            ' keeps the IDENT it had before the run.
            For x As Integer = 0 To dttEstrucProducto.Rows.Count - 1
                'primer nivel
                padre = Trim(dttEstrucProducto.Rows(x)("PADRE"))
                ' codig is read for every row, but it is only used when this row is a root, as the
                ' parent code for the second-level scan.
                codig = Trim(dttEstrucProducto.Rows(x)("CODIGO"))
                nombpadre = Trim(dttEstrucProducto.Rows(x)("COMP_MT"))
                ' Trim is applied before the comparison, so a PADRE stored with padding such as "
                ' 0 " still counts as a root.
                If padre = "0" Then
                    ' The counter is increased before it is written, so the first root found
                    ' receives 1.
                    iden = iden + 1
                    dttEstrucProducto.Rows(x)("IDENT") = iden
                    'segundo nivel
                    For c = 0 To dttEstrucProducto.Rows.Count - 1
                        ' At the second level, only rows whose current IDENT is below 1000000 take
                        ' part; the deeper levels use 1000000000 instead. Rows numbered earlier in
                        ' this run hold small values and still pass, so the test only keeps out
                        ' rows whose IDENT is already at or above the limit.
                        If dttEstrucProducto.Rows(c)("IDENT") < 1000000 Then
                            ' A row whose PADRE matches more than one numbered row is renumbered
                            ' on each match and keeps the last number it receives, so one
                            ' component used under several parents ends with a single IDENT.
                            If Trim(dttEstrucProducto.Rows(c)("PADRE")) = codig Then
                                iden = iden + 1
                                dttEstrucProducto.Rows(c)("IDENT") = iden
                                codig1 = Trim(dttEstrucProducto.Rows(c)("CODIGO"))
                                'tercer nivel
                                For c1 = 0 To dttEstrucProducto.Rows.Count - 1
                                    If dttEstrucProducto.Rows(c1)("IDENT") < 1000000000 Then
                                        If Trim(dttEstrucProducto.Rows(c1)("PADRE")) = codig1 Then
                                            iden = iden + 1
                                            dttEstrucProducto.Rows(c1)("IDENT") = iden
                                            codig2 = Trim(dttEstrucProducto.Rows(c1)("CODIGO"))
                                            'cuarto nivel
                                            For c2 = 0 To dttEstrucProducto.Rows.Count - 1
                                                If dttEstrucProducto.Rows(c2)("IDENT") < 1000000000 Then
                                                    If Trim(dttEstrucProducto.Rows(c2)("PADRE")) = codig2 Then
                                                        iden = iden + 1
                                                        dttEstrucProducto.Rows(c2)("IDENT") = iden
                                                        codig3 = Trim(dttEstrucProducto.Rows(c2)("CODIGO"))
                                                        'quinto nivel
                                                        For c3 = 0 To dttEstrucProducto.Rows.Count - 1
                                                            If dttEstrucProducto.Rows(c3)("IDENT") < 1000000000 Then
                                                                If Trim(dttEstrucProducto.Rows(c3)("PADRE")) = codig3 Then
                                                                    iden = iden + 1
                                                                    ' Levels three to ten repeat the same pattern. Only
                                                                    ' the variable compared with PADRE and the one
                                                                    ' filled with CODIGO change from level to level, so
                                                                    ' any change to the matching rule or the IDENT limit
                                                                    ' has to be repeated in every level.
                                                                    dttEstrucProducto.Rows(c3)("IDENT") = iden
                                                                    codig4 = Trim(dttEstrucProducto.Rows(c3)("CODIGO"))
                                                                    'sexto nivel
                                                                    For c4 = 0 To dttEstrucProducto.Rows.Count - 1
                                                                        If dttEstrucProducto.Rows(c4)("IDENT") < 1000000000 Then
                                                                            If Trim(dttEstrucProducto.Rows(c4)("PADRE")) = codig4 Then
                                                                                iden = iden + 1
                                                                                dttEstrucProducto.Rows(c4)("IDENT") = iden
                                                                                codig5 = Trim(dttEstrucProducto.Rows(c4)("CODIGO"))
                                                                                'septimo nivel
                                                                                For c5 = 0 To dttEstrucProducto.Rows.Count - 1
                                                                                    If dttEstrucProducto.Rows(c5)("IDENT") < 1000000000 Then
                                                                                        If Trim(dttEstrucProducto.Rows(c5)("PADRE")) = codig5 Then
                                                                                            iden = iden + 1
                                                                                            dttEstrucProducto.Rows(c5)("IDENT") = iden
                                                                                            codig6 = Trim(dttEstrucProducto.Rows(c5)("CODIGO"))
                                                                                            'octavo nivel
                                                                                            For c6 = 0 To dttEstrucProducto.Rows.Count - 1
                                                                                                If dttEstrucProducto.Rows(c6)("IDENT") < 1000000000 Then
                                                                                                    If Trim(dttEstrucProducto.Rows(c6)("PADRE")) = codig6 Then
                                                                                                        iden = iden + 1
                                                                                                        dttEstrucProducto.Rows(c6)("IDENT") = iden
                                                                                                        codig7 = Trim(dttEstrucProducto.Rows(c6)("CODIGO"))
                                                                                                        'noveno nivel
                                                                                                        For c7 = 0 To dttEstrucProducto.Rows.Count - 1
                                                                                                            If dttEstrucProducto.Rows(c7)("IDENT") < 1000000000 Then
                                                                                                                If Trim(dttEstrucProducto.Rows(c7)("PADRE")) = codig7 Then
                                                                                                                    iden = iden + 1
                                                                                                                    dttEstrucProducto.Rows(c7)("IDENT") = iden
                                                                                                                    codig8 = Trim(dttEstrucProducto.Rows(c7)("CODIGO"))
                                                                                                                    'decimo nivel
                                                                                                                    For c8 = 0 To dttEstrucProducto.Rows.Count - 1
                                                                                                                        If dttEstrucProducto.Rows(c8)("IDENT") < 1000000000 Then
                                                                                                                            If Trim(dttEstrucProducto.Rows(c8)("PADRE")) = codig8 Then
                                                                                                                                iden = iden + 1
                                                                                                                                ' At the deepest level the row is numbered, but its
                                                                                                                                ' CODIGO is not kept and no further scan is made.
                                                                                                                                ' Numbering therefore stops at ten levels counting
                                                                                                                                ' the root, and rows below that keep their earlier
                                                                                                                                ' IDENT.
                                                                                                                                dttEstrucProducto.Rows(c8)("IDENT") = iden
                                                                                                                            End If
                                                                                                                        End If
                                                                                                                    Next
                                                                                                                    'fin DECIMO NIVEL
                                                                                                                End If
                                                                                                            End If
                                                                                                        Next
                                                                                                        'fin NOVENO NIVEL
                                                                                                    End If
                                                                                                End If
                                                                                            Next
                                                                                            'fin OCTAVO NIVEL
                                                                                        End If
                                                                                    End If
                                                                                Next
                                                                                'FIN SEPTIMO NIVEL
                                                                            End If
                                                                        End If
                                                                    Next
                                                                    'fin SEXTO NIVEL
                                                                End If
                                                            End If
                                                        Next
                                                        'fin QUINTO NIVEL
                                                    End If
                                                End If
                                            Next
                                            'fin CUARTO NIVEL
                                        End If
                                    End If
                                Next
                                'fin TERCER NIVEL
                            End If
                        End If
                    Next
                    'fin SEGUNDO NIVEL
                End If
            Next
        Catch ex As Exception
            ' The exception is shown and then thrown again, so RunWorkerCompleted sees it in e.Error. Any
            ' rows numbered before the failure keep their new IDENT.
            MessageBox.Show(ex.Message)
            Throw
        End Try
    End Sub

End Class
