' Declares part of the FrmGen29 Windows Forms window: two per-instance helper objects and a fixed
' color table as fields, a constructor that builds the designer-generated controls, and the
' Dispose override that frees them. Field initializers run before the constructor body, so the
' helpers and color table already exist when InitializeComponent runs. Dispose releases the
' designer's component container before passing control to the base form's cleanup.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Newtonsoft.Json
Imports System.Xml.Serialization

Partial Public Class FrmGen29
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim iclsDevuelveDts As New CLSdevuelveDts
    ''' <summary>
    ''' Both helper instances are private to each form object, created once when the form is
    ''' constructed and kept for its whole lifetime.
    ''' </summary>
    Dim ICLSConfiguraControl As New CLSConfiguraControl

    ' Para modificar el color del fondo de los combos cuando tienen el Focus a verde
    Dim arrColor() As Color = {Color.GreenYellow, Color.Indigo, Color.LightBlue, Color.LightCyan, Color.LightPink, _
        Color.LemonChiffon, Color.Khaki, Color.Indigo, Color.Red, Color.Orange, _
        Color.Yellow, Color.LimeGreen, Color.Green, Color.SlateBlue, Color.SkyBlue, _
        Color.Blue, Color.Purple, Color.Magenta, Color.Pink, Color.YellowGreen, _
        Color.Purple, Color.Wheat, Color.Violet, Color.Turquoise, Color.Tomato, _
        Color.Thistle, Color.Tan, Color.SteelBlue, Color.SpringGreen, Color.Sienna, _
        Color.SeaGreen, Color.SandyBrown, Color.Salmon, Color.SaddleBrown, Color.RoyalBlue, _
        Color.RosyBrown, Color.PowderBlue, Color.Plum, Color.Pink, Color.Peru, _
        Color.PeachPuff, Color.PapayaWhip, Color.PaleVioletRed, Color.PaleTurquoise, Color.PaleGreen, _
        Color.PaleGreen, Color.Orchid, Color.OrangeRed, Color.OliveDrab, Color.OldLace, _
        Color.NavajoWhite, Color.MistyRose, Color.Moccasin, Color.MintCream, Color.MidnightBlue, _
        Color.MediumAquamarine, Color.MediumVioletRed, Color.MediumTurquoise, Color.MediumSpringGreen, Color.MediumSlateBlue, _
        Color.MediumSeaGreen, Color.MediumPurple, Color.MediumOrchid, Color.MediumBlue, Color.MediumAquamarine, _
        Color.Fuchsia, Color.Linen, Color.LimeGreen, Color.LightYellow, Color.LightSteelBlue, _
        Color.LightSlateGray, Color.LightSkyBlue, Color.LightSeaGreen, Color.LightSalmon, Color.LightPink, _
        Color.LightGreen, Color.LightGray, Color.LightGoldenrodYellow, Color.LightCyan, Color.LightCoral, _
        Color.LightBlue, Color.LemonChiffon, Color.LawnGreen, Color.Lavender, Color.LavenderBlush, _
        Color.Khaki, Color.Ivory, Color.Indigo, Color.IndianRed, Color.HotPink, _
        Color.Honeydew, Color.Goldenrod, Color.Gold, Color.GhostWhite, Color.Gainsboro, _
        Color.ForestGreen, Color.Firebrick, Color.DodgerBlue, Color.DeepSkyBlue, Color.DeepPink, _
        Color.DarkViolet, Color.DarkTurquoise, Color.DarkSlateGray, Color.DarkSlateBlue, Color.DarkSeaGreen, _
        Color.DarkSalmon, Color.DarkRed, Color.DarkOrchid, Color.DarkOrange, Color.DarkOliveGreen, _
        Color.DarkMagenta, Color.DarkKhaki, Color.DarkGreen, Color.DarkGreen, Color.DarkGray, _
        Color.DarkGoldenrod, Color.DarkCyan, Color.DarkBlue, Color.Cyan, Color.Crimson, _
        Color.Cornsilk, Color.CornflowerBlue, Color.Coral, Color.Chocolate, Color.Chartreuse, _
        Color.CadetBlue, Color.BurlyWood, Color.Brown, Color.BlueViolet, Color.BlanchedAlmond, _
        Color.Beige, Color.Azure, Color.Bisque, Color.Aquamarine, Color.AntiqueWhite, _
        Color.AliceBlue, Color.Orange, Color.Aqua, Color.Teal, Color.Blue, _
        Color.Navy, Color.Yellow, Color.Olive, Color.Lime, Color.Green, _
        Color.Fuchsia, Color.Purple, Color.Red, Color.Maroon}

    ''' <summary>
    ''' InitializeComponent builds and places the designer-generated controls; skipping it would
    ''' leave the form without any of them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base cleanup run even if disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so only the base call runs; components stays
            ' Nothing when the designer added no components that need it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases the window handle and disposes its child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
