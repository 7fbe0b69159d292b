' Shows release notes read from version.txt in the startup folder and lets the user choose whether
' they appear at start, by rewriting that file. Load reads line one as the show flag ("si" checks
' the box), line two as a version header, then puts lines starting with "*" into up to ten label
' and picture pairs stacked down the form and lines whose second character is "-" into the text
' box. Clicking the checkbox writes the file back in the same layout, using sVersion, which only
' Load sets.
Imports System.IO

Public Class FrmGen30

    Dim sVersion As String
    Dim IClsConfiguraControl As CLSConfiguraControl = New CLSConfiguraControl

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FrmGen30_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim sDirActual As String = Application.StartupPath()

        Dim a() As Label = {lbl01, lbl02, lbl03, lbl04, lbl05, lbl06, lbl07, lbl08, lbl09, lbl10}

        Dim b() As PictureBox = {pic01, pic02, pic03, pic04, pic05, pic06, pic07, pic08, pic09, pic10}

        IClsConfiguraControl.InicializaForm(Me, "Novedades de la versión")

        Dim objReader As StreamReader = My.Computer.FileSystem.OpenTextFileReader(sDirActual & "\version.txt")
        Try

        Dim sLine As String = ""
        Dim contador As Integer = 0
        Dim posy As Integer = 0

        'Visualiza o no el inicio
        sLine = objReader.ReadLine()
        Dim variableCaja As String = ""
        If sLine = "si" Then
            chkVisializa.Checked = True
        Else
            chkVisializa.Checked = False
        End If

        'Titulo
        sLine = objReader.ReadLine
        sVersion = sLine.Substring(4)
        Dim variableCajaTitulo As String = "Características de la versión"

        lblTituloVersion.Text = ""
        ' The title uses the header from its tenth character on, so a header shorter than nine
        ' characters throws here.
        lblTituloVersion.Text = variableCajaTitulo & " " & sLine.Substring(9)

        posy = 151
        'Procesamiento
        While objReader.EndOfStream <> True
            sLine = objReader.ReadLine

            If sLine <> "" Then
                ' Each "*" line takes the next label and picture pair, filled in order from lbl01
                ' and pic01.
                If sLine.Substring(0, 1) = "*" Then


                    If sLine.Length > 6 Then
                        a(contador).Size = New Point(1353, 18)
                    End If
                    a(contador).Location = New Point(-305, posy)
                    b(contador).Location = New Point(-279, posy - 8)
                    b(contador).Visible = True
                    a(contador).Visible = True
                    a(contador).Text = sLine


                    ' Longer lines get more vertical room: starting at 151, a 40 character line
                    ' puts the next item at 188, and a following 20 character line puts the one
                    ' after at 217.
                    If sLine.Length > 30 Then


                        posy = posy + 37

                    Else

                        posy = posy + 29

                    End If
                    contador = contador + 1
                ElseIf sLine.Length > 1 AndAlso sLine.Substring(1, 1) = "-" Then
                    ' Items are joined with vbCr, so the split below ends with an empty entry that
                    ' adds a trailing blank line to the box.
                    variableCaja = variableCaja & sLine & vbCr
                End If

            End If


        End While

        Dim variableCajaLista() As String
        variableCajaLista = variableCaja.Split(vbCr)
        txtNovedades.Clear()
        For Each i As String In variableCajaLista
            txtNovedades.Text = txtNovedades.Text & i & vbCrLf
        Next


        Finally
        objReader.Close()
        End Try


    End Sub

    Private Sub chkVisializa_CheckedChanged(sender As Object, e As EventArgs) Handles chkVisializa.CheckedChanged

    End Sub

    Private Sub chkVisializa_Click(sender As Object, e As EventArgs) Handles chkVisializa.Click

        Try


            Dim a() As Label = {lbl01, lbl02, lbl03, lbl04, lbl05, lbl06, lbl07, lbl08, lbl09, lbl10}

            Dim sDirActual As String = Application.StartupPath()

            ' Opening the writer this way replaces the whole file, so every part read at load must
            ' be written again below.
            Dim objReader As New System.IO.StreamWriter(sDirActual & "\version.txt")

            If chkVisializa.Checked = True Then
                objReader.WriteLine("si")
            Else
                objReader.WriteLine("no")
            End If
            objReader.WriteLine("ver " & sVersion)


            Dim contador As Integer = 0

            Do
                ' Only labels made visible at load are saved, which keeps the "*" lines in their
                ' original order.
                If a(contador).Visible = True Then
                    objReader.WriteLine(a(contador).Text)
                End If
                contador = contador + 1
            Loop Until contador > 9


            If txtNovedades.Text <> "" Then

                Dim variableCajaLista() As String
                variableCajaLista = txtNovedades.Text.Split(vbCrLf)
                Dim ultimo As Integer = variableCajaLista.Length - 1

                For i As Integer = 0 To ultimo
                    objReader.WriteLine(variableCajaLista(i))
                Next

            End If

            objReader.Close()
        Catch ex As Exception
            ' On an error the message is shown.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://ayuda.example/MicroSitio/Inicio/Produccion/index.html")
    End Sub
End Class
