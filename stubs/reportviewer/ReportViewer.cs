// Stand-in for Microsoft.Reporting.WinForms (the ReportViewer control of the RDLC renderer),
// used by FrmReportes02 and FrmReportesConf. The .rdlc layouts are not in the sources and no RDLC
// engine can be had here, so this plain viewer shows what the report was given: the layout
// path, the parameters and one grid per data source. Only the members the two forms call.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public enum ProcessingMode
    {
        Local = 0,
        Remote = 1
    }

    public class ReportParameter
    {
        public ReportParameter(string name, string value)
        {
            Name = name;
            Values = new List<string> { value };
        }

        public string Name { get; set; }
        public List<string> Values { get; private set; }
    }

    public class ReportDataSource
    {
        public ReportDataSource(string name, IEnumerable dataSourceValue)
        {
            Name = name;
            Value = dataSourceValue;
        }

        public string Name { get; set; }
        public object Value { get; set; }
    }

    public sealed class RenderingExtension
    {
        // FrmReportes02 hides an extension by setting these private fields through reflection.
        private bool m_isVisible;
        private string m_localizedName;
        private readonly string m_name;

        internal RenderingExtension(string name, string localizedName)
        {
            m_name = name;
            m_localizedName = localizedName;
            m_isVisible = true;
        }

        public string Name { get { return m_name; } }
        public string LocalizedName { get { return m_localizedName; } }
        public bool Visible { get { return m_isVisible; } }
    }

    public class LocalReport
    {
        private readonly RenderingExtension[] extensiones =
        {
            new RenderingExtension("Excel", "Excel"),
            new RenderingExtension("PDF", "PDF"),
            new RenderingExtension("WORD", "Word")
        };

        internal readonly List<ReportParameter> Parametros = new List<ReportParameter>();

        public LocalReport()
        {
            DataSources = new List<ReportDataSource>();
        }

        public string ReportPath { get; set; }
        public bool EnableExternalImages { get; set; }
        public IList<ReportDataSource> DataSources { get; private set; }

        /// <summary>
        /// Any parameter name is accepted, and a later value replaces an earlier one with the same
        /// name. The real LocalReport throws for a name that the report definition does not
        /// declare.
        /// </summary>
        public void SetParameters(IEnumerable<ReportParameter> parameters)
        {
            foreach (ReportParameter p in parameters)
            {
                Parametros.RemoveAll(x => x.Name == p.Name);
                Parametros.Add(p);
            }
        }

        /// <summary>
        /// This is a fixed list of three extensions, all visible until changed. The real control
        /// lists the extensions its rendering engine provides.
        /// </summary>
        public RenderingExtension[] ListRenderingExtensions()
        {
            return (RenderingExtension[])extensiones.Clone();
        }
    }

    public class ReportViewer : UserControl
    {
        private readonly Label encabezado = new Label();
        private readonly TabControl hojas = new TabControl();

        public ReportViewer()
        {
            LocalReport = new LocalReport();
            encabezado.Dock = DockStyle.Top;
            encabezado.AutoSize = false;
            encabezado.Height = 60;
            hojas.Dock = DockStyle.Fill;
            Controls.Add(hojas);
            Controls.Add(encabezado);
        }

        public LocalReport LocalReport { get; private set; }
        public ProcessingMode ProcessingMode { get; set; }

        public void Reset()
        {
            LocalReport = new LocalReport();
            hojas.TabPages.Clear();
            encabezado.Text = "";
        }

        /// <summary>
        /// Nothing from the layout at ReportPath is rendered. The header lists the path and
        /// parameters, and each data source gets a read-only grid tab named after it. The real
        /// control processes the RDLC layout instead.
        /// </summary>
        public void RefreshReport()
        {
            var texto = new StringBuilder();
            texto.Append("Reporte: ").Append(LocalReport.ReportPath);
            foreach (ReportParameter p in LocalReport.Parametros)
                texto.Append("   ").Append(p.Name).Append(" = ").Append(string.Join(", ", p.Values));
            encabezado.Text = texto.ToString();

            hojas.TabPages.Clear();
            foreach (ReportDataSource origen in LocalReport.DataSources)
            {
                var hoja = new TabPage(origen.Name);
                var grid = new DataGridView
                {
                    Dock = DockStyle.Fill,
                    ReadOnly = true,
                    AllowUserToAddRows = false,
                    DataSource = Tabla(origen.Value)
                };
                hoja.Controls.Add(grid);
                hojas.TabPages.Add(hoja);
            }
        }

        // The rows a data source holds, as a table a grid can show.
        internal static object Tabla(object valor)
        {
            if (valor == null || valor is DataTable || valor is DataView) return valor;
            var lista = new List<object>();
            foreach (object o in (IEnumerable)valor) lista.Add(o);
            DataRow primera = lista.Count > 0 ? lista[0] as DataRow : null;
            if (primera == null) return lista;
            DataTable tabla = primera.Table.Clone();
            foreach (object o in lista) tabla.ImportRow((DataRow)o);
            return tabla;
        }
    }
}
