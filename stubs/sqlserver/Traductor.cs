// Stands in for SQL Server (TDS front end over PostgreSQL): turns the T-SQL the program sends
// into PostgreSQL. Each batch is parsed with ScriptDom; the PostgreSQL text is the original text
// with the T-SQL-only parts (brackets, TOP, CONVERT, IIF, UPDATE/DELETE ... FROM ... JOIN, types,
// dbo. prefixes, catalogue views) replaced node by node.
using System.Globalization;
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

enum TipoSentencia { Sql, Nada, Use, IdentityInsert, CreaBase }

class Sentencia
{
    public TipoSentencia Tipo;
    public string Texto = "";      // PostgreSQL text (Sql) or the name (Use, IdentityInsert, CreaBase)
    public bool Activo;            // SET IDENTITY_INSERT ... ON
    public bool EsDdl;
    public byte Comando = 0xC1;    // TDS curcmd for DONE: C1 select, C3 insert, C4 delete, C5 update
    public HashSet<string> Alias = new();   // names AS gives in the select list: they keep their spelling
}

class ErrorTraduccion : Exception
{
    public int Numero;
    public ErrorTraduccion(int numero, string mensaje) : base(mensaje) { Numero = numero; }
}

class Traductor
{
    sealed class Edicion { public int Ini, Fin, Orden; public Func<int, string> Genera; }

    readonly string _txt;
    readonly List<Edicion> _ediciones = new();
    readonly List<(int, int)> _ordenes = new();          // ORDER BY ranges
    readonly List<(int, int)> _anidadas = new();         // WITH parts, derived tables and sub-selects
    readonly Dictionary<string, string> _alias = new(StringComparer.OrdinalIgnoreCase);
    readonly HashSet<string> _dados = new();             // names given with AS

    Traductor(string txt) { _txt = txt; }

    public static List<Sentencia> Traduce(string lote)
    {
        var parser = new TSql160Parser(true);
        var script = (TSqlScript)parser.Parse(new StringReader(lote), out IList<ParseError> errores);
        if (errores.Count > 0)
        {
            var e = errores[0];
            throw new ErrorTraduccion(102, $"Incorrect syntax near line {e.Line}, column {e.Column}: {e.Message}");
        }
        var lista = new List<Sentencia>();
        foreach (var b in script.Batches)
            foreach (var s in b.Statements)
                lista.Add(new Traductor(lote).Sentencia(s));
        return lista;
    }

    Sentencia Sentencia(TSqlStatement s)
    {
        switch (s)
        {
            case UseStatement u:
                return new Sentencia { Tipo = TipoSentencia.Use, Texto = u.DatabaseName.Value };
            case SetIdentityInsertStatement si:
                return new Sentencia { Tipo = TipoSentencia.IdentityInsert, Texto = Tabla(si.Table), Activo = si.IsOn };
            case CreateDatabaseStatement cd:
                return new Sentencia { Tipo = TipoSentencia.CreaBase, Texto = cd.DatabaseName.Value };
            // These statements do nothing here, and each statement commits on its own, so ROLLBACK
            // undoes nothing. SQL Server instead groups the work from BEGIN TRANSACTION and undoes
            // it on ROLLBACK.
            case SetTransactionIsolationLevelStatement:
            case PredicateSetStatement:
            case SetCommandStatement:
            case BeginTransactionStatement:
            case CommitTransactionStatement:
            case RollbackTransactionStatement:
                return new Sentencia { Tipo = TipoSentencia.Nada };
        }
        s.Accept(new Recolector(this));
        var r = new Sentencia { Tipo = TipoSentencia.Sql, Alias = _dados };
        switch (s)
        {
            case CreateTableStatement ct: r.Texto = CreaTabla(ct); r.EsDdl = true; break;
            case CreateIndexStatement ci:
                // INCLUDE columns, a WHERE filter and index options are left out, so a filtered
                // unique index here is unique over the whole table, unlike in SQL Server.
                r.Texto = $"CREATE {(ci.Unique ? "UNIQUE " : "")}INDEX {Id(ci.Name)} ON {Tabla(ci.OnName)} (" +
                          string.Join(", ", ci.Columns.Select(c => Rinde(c.Column) + (c.SortOrder == SortOrder.Descending ? " DESC" : ""))) + ")";
                r.EsDdl = true; break;
            case AlterTableAddTableElementStatement aa:
                r.Texto = string.Join("; ", aa.Definition.ColumnDefinitions.Select(c => $"ALTER TABLE {Tabla(aa.SchemaObjectName)} ADD COLUMN {Columna(c)}")
                          .Concat(aa.Definition.TableConstraints.Select(k => $"ALTER TABLE {Tabla(aa.SchemaObjectName)} " + (k is DefaultConstraintDefinition dc
                              ? $"ALTER COLUMN {Id(dc.Column)} SET DEFAULT {Rinde(dc.Expression)}" : "ADD " + Restriccion(k)))))
                          + Comentarios(Tabla(aa.SchemaObjectName), aa.Definition.ColumnDefinitions);
                r.EsDdl = true; break;
            case AlterTableAlterColumnStatement ac:
                {
                    var t = Tipo(ac.DataType); var c = Id(ac.ColumnIdentifier);
                    // A NULL or NOT NULL in the statement is not applied; only the type changes,
                    // while SQL Server also sets the nullability.
                    r.Texto = $"ALTER TABLE {Tabla(ac.SchemaObjectName)} ALTER COLUMN {c} TYPE {t} USING {c}::text::{t}";
                    r.EsDdl = true; break;
                }
            case AlterTableDropTableElementStatement ad:
                r.Texto = string.Join("; ", ad.AlterTableDropTableElements.Select(e =>
                    $"ALTER TABLE {Tabla(ad.SchemaObjectName)} DROP {(e.TableElementType == TableElementType.Constraint ? "CONSTRAINT" : "COLUMN")} {(e.IsIfExists ? "IF EXISTS " : "")}{Id(e.Name)}"));
                r.EsDdl = true; break;
            case UpdateStatement us: r.Texto = Actualiza(us.UpdateSpecification); r.Comando = 0xC5; break;
            case DeleteStatement ds: r.Texto = Borra(ds.DeleteSpecification); r.Comando = 0xC4; break;
            default:
                r.Texto = Rinde(s);
                if (s is InsertStatement) r.Comando = 0xC3;
                r.EsDdl = s is DropTableStatement || s is DropIndexStatement || s is TruncateTableStatement;
                break;
        }
        return r;
    }

    // ---- collecting the replacements (pre-order, so outer nodes come first) ----
    sealed class Recolector : TSqlFragmentVisitor
    {
        readonly Traductor _t;
        public Recolector(Traductor t) { _t = t; }
        public override void Visit(TSqlFragment n) { _t.Registra(n); }
    }

    void Edita(TSqlFragment n, Func<int, string> g) =>
        _ediciones.Add(new Edicion { Ini = n.StartOffset, Fin = n.StartOffset + n.FragmentLength, Orden = _ediciones.Count, Genera = g });

    void Registra(TSqlFragment n)
    {
        if (n.StartOffset < 0) return;
        switch (n)
        {
            case Identifier id:
                Edita(id, o => IdEnContexto(id)); break;
            case SchemaObjectName so:
                Edita(so, o => Tabla(so)); break;
            case DataTypeReference dt:
                Edita(dt, o => Tipo(dt)); break;
            case BooleanComparisonExpression bc:
                // trailing blanks do not count when comparing strings
                foreach (var lado in new[] { bc.FirstExpression, bc.SecondExpression })
                    if (lado is StringLiteral l && l.Value.EndsWith(' ')) Edita(l, o => Literal(l.Value.TrimEnd(' ')));
                break;
            case IntegerLiteral or NumericLiteral or RealLiteral or MoneyLiteral:
                {
                    // T-SQL reads 1AND as 1 AND; PostgreSQL wants the blank
                    var fin = n.StartOffset + n.FragmentLength;
                    if (fin < _txt.Length && char.IsLetter(_txt[fin])) Edita(n, o => _txt.Substring(n.StartOffset, n.FragmentLength) + " ");
                    break;
                }
            case StringLiteral sl when sl.IsNational:
                Edita(sl, o => Literal(sl.Value)); break;
            case OrderByClause ob:
                _ordenes.Add((ob.StartOffset, ob.StartOffset + ob.FragmentLength)); break;
            case CommonTableExpression or QueryDerivedTable or ScalarSubquery:
                _anidadas.Add((n.StartOffset, n.StartOffset + n.FragmentLength)); break;
            // PERCENT and WITH TIES are dropped, so TOP 10 PERCENT returns ten rows here, whereas
            // SQL Server returns ten percent of them.
            case QuerySpecification qs when qs.TopRowFilter != null:
                {
                    var top = qs.TopRowFilter;
                    Edita(qs, o => RindeRango(qs.StartOffset, top.StartOffset, o) + " " +
                                   RindeRango(top.StartOffset + top.FragmentLength, qs.StartOffset + qs.FragmentLength, o) +
                                   " LIMIT " + Rinde(top.Expression, o));
                    break;
                }
            case SelectScalarExpression se:
                {
                    string nombre = se.ColumnName?.Value;
                    if (nombre == null && se.Expression is ColumnReferenceExpression cr && cr.ColumnType == ColumnType.Regular && cr.MultiPartIdentifier != null)
                        nombre = cr.MultiPartIdentifier.Identifiers[^1].Value;
                    if (nombre == null && se.Expression is not ColumnReferenceExpression)
                        Edita(se, o => Rinde(se.Expression, o) + " AS \"?column?\"");   // T-SQL leaves it unnamed
                    // a name given inside a WITH part or sub-select is read by the outer query, whose
                    // unquoted references PostgreSQL folds to lower case
                    if (nombre != null && _anidadas.Any(a => se.StartOffset >= a.Item1 && se.StartOffset < a.Item2))
                        nombre = nombre.ToLowerInvariant();
                    else if (nombre != null)
                    {
                        _alias[nombre] = nombre;
                        if (se.ColumnName != null) _dados.Add(nombre);
                    }
                    if (nombre != null)
                    {
                        Edita(se, o => Rinde(se.Expression, o) + " AS \"" + nombre.Replace("\"", "\"\"") + "\"");
                    }
                    break;
                }
            case IIfCall ii:
                Edita(ii, o => $"CASE WHEN {Rinde(ii.Predicate, o)} THEN {Rinde(ii.ThenExpression, o)} ELSE {Rinde(ii.ElseExpression, o)} END"); break;
            case ConvertCall cc:
                Edita(cc, o => Convierte(cc, o)); break;
            // CAST to an integer type converts a string as SQL Server does ('' is 0)
            case CastCall ca when Tipo(ca.DataType) is "integer" or "bigint" or "smallint":
                Edita(ca, o => $"CAST(tsql.num(({Rinde(ca.Parameter, o)})::text) AS {Tipo(ca.DataType)})"); break;
            // TRY_CONVERT becomes a plain CAST with its style dropped. A value that does not
            // convert raises an error here instead of giving NULL as in SQL Server.
            case TryConvertCall tc:
                Edita(tc, o => $"CAST({Rinde(tc.Parameter, o)} AS {Tipo(tc.DataType)})"); break;
            case FunctionCall fc when fc.CallTarget == null:
                Edita(fc, o =>
                {
                    var nom = fc.FunctionName.Value.ToLowerInvariant();
                    if (nom == "isnull" && fc.Parameters.Count == 1) return $"({Rinde(fc.Parameters[0], o)} IS NULL)";
                    // ISNULL takes the first argument's type: a whole-number default becomes a literal of that type (isnull(max(textcol), 0))
                    if (nom == "isnull" && fc.Parameters.Count == 2 && fc.Parameters[1] is IntegerLiteral il) return $"coalesce({Rinde(fc.Parameters[0], o)}, '{il.Value}')";
                    nom = nom switch { "isnull" => "coalesce", "len" => "tsql.len", "getdate" => "tsql.getdate", "format" => "tsql.format", "char" or "nchar" => "chr", _ => nom };
                    return nom + RindeRango(fc.FunctionName.StartOffset + fc.FunctionName.FragmentLength, fc.StartOffset + fc.FragmentLength, o);
                });
                break;
        }
    }

    // ---- rendering: the original text with the outermost edits inside the range replaced;
    // "orden" leaves out the edit being generated and its ancestors ----
    string Rinde(TSqlFragment n, int orden = -1) =>
        n == null ? "" : RindeRango(n.StartOffset, n.StartOffset + n.FragmentLength, orden);

    string RindeRango(int ini, int fin, int orden)
    {
        var sb = new StringBuilder();
        int pos = ini;
        foreach (var e in _ediciones.Where(e => e.Orden > orden && e.Ini >= ini && e.Fin <= fin && e.Fin > e.Ini)
                                    .OrderBy(e => e.Ini).ThenByDescending(e => e.Fin).ThenBy(e => e.Orden).ToList())
        {
            if (e.Ini < pos) continue;
            sb.Append(_txt, pos, e.Ini - pos);
            sb.Append(e.Genera(e.Orden));
            pos = e.Fin;
        }
        sb.Append(_txt, pos, fin - pos);
        return sb.ToString();
    }

    // ---- names and types ----
    static string Literal(string s) => "'" + s.Replace("'", "''") + "'";
    public static string Id(Identifier id) => id == null ? "" : "\"" + id.Value.ToLowerInvariant().Replace("\"", "\"\"") + "\"";
    public static string IdTexto(string s) => "\"" + s.ToLowerInvariant().Replace("\"", "\"\"") + "\"";

    string IdEnContexto(Identifier id)
    {
        // a single-part name in ORDER BY that names a select-list alias keeps the alias' spelling
        if (_alias.TryGetValue(id.Value, out var a) && _ordenes.Any(o => id.StartOffset >= o.Item1 && id.StartOffset < o.Item2)
            && !(id.StartOffset > 0 && _txt[id.StartOffset - 1] == '.'))
            return "\"" + a.Replace("\"", "\"\"") + "\"";
        return Id(id);
    }

    public static string Tabla(SchemaObjectName so)
    {
        var esquema = so.SchemaIdentifier?.Value.ToLowerInvariant();
        var nombre = so.BaseIdentifier.Value.ToLowerInvariant();
        if (esquema == "information_schema") return "tsql.information_schema_" + nombre;
        if (esquema == "sys") return "tsql.sys_" + nombre;
        // Any schema other than sys and information_schema is dropped, so dbo.t and x.t name one
        // table here, unlike in SQL Server. A three-part name keeps only its database and table.
        if (so.DatabaseIdentifier != null) return Id(so.DatabaseIdentifier) + "." + Id(so.BaseIdentifier);
        return Id(so.BaseIdentifier);
    }

    public static string Tipo(DataTypeReference dt)
    {
        if (dt is not SqlDataTypeReference s) return "citext";
        string P(int i) => s.Parameters.Count > i ? s.Parameters[i].Value : null;
        // All three datetime types become millisecond timestamps, so datetime2 loses the digits
        // past the third and smalldatetime keeps seconds that SQL Server rounds away. tinyint
        // becomes smallint and accepts values outside 0 to 255.
        return s.SqlDataTypeOption switch
        {
            SqlDataTypeOption.Int => "integer",
            SqlDataTypeOption.BigInt => "bigint",
            SqlDataTypeOption.SmallInt or SqlDataTypeOption.TinyInt => "smallint",
            SqlDataTypeOption.Bit => "tsql.bit",
            SqlDataTypeOption.Decimal or SqlDataTypeOption.Numeric => $"numeric({P(0) ?? "18"},{P(1) ?? "0"})",
            SqlDataTypeOption.Money => "numeric(19,4)",
            SqlDataTypeOption.SmallMoney => "numeric(10,4)",
            SqlDataTypeOption.Float => "double precision",
            SqlDataTypeOption.Real => "real",
            SqlDataTypeOption.DateTime or SqlDataTypeOption.SmallDateTime or SqlDataTypeOption.DateTime2 => "timestamp(3)",
            SqlDataTypeOption.Date => "date",
            SqlDataTypeOption.Time => "time",
            SqlDataTypeOption.Binary or SqlDataTypeOption.VarBinary or SqlDataTypeOption.Image or SqlDataTypeOption.Timestamp or SqlDataTypeOption.Rowversion => "bytea",
            SqlDataTypeOption.UniqueIdentifier => "uuid",
            _ => "citext",
        };
    }

    static bool EsFecha(DataTypeReference dt) => dt is SqlDataTypeReference s && s.SqlDataTypeOption is SqlDataTypeOption.Date
        or SqlDataTypeOption.DateTime or SqlDataTypeOption.SmallDateTime or SqlDataTypeOption.DateTime2;
    static bool EsTexto(DataTypeReference dt) => Tipo(dt) == "citext";

    string Convierte(ConvertCall cc, int o)
    {
        var x = Rinde(cc.Parameter, o);
        var estilo = cc.Style == null ? "0" : Rinde(cc.Style, o);
        if (EsFecha(cc.DataType))
            return $"CAST(tsql.cv_fecha({x}, {estilo}) AS {Tipo(cc.DataType)})";
        if (EsTexto(cc.DataType))
        {
            var s = (SqlDataTypeReference)cc.DataType;
            var largo = s.Parameters.Count > 0 && s.Parameters[0] is IntegerLiteral il ? il.Value : null;
            var t = $"tsql.cv_texto({x}, {estilo})";
            return largo != null ? $"CAST(left({t}, {largo}) AS citext)" : $"CAST({t} AS citext)";
        }
        return $"CAST({x} AS {Tipo(cc.DataType)})";
    }

    // ---- DDL ----
    string Columna(ColumnDefinition c)
    {
        var sb = new StringBuilder(Id(c.ColumnIdentifier)).Append(' ');
        // A computed column is created as a plain citext column with its expression unused,
        // whereas SQL Server computes its value.
        if (c.ComputedColumnExpression != null)
            return sb.Append("citext").ToString();
        var tipo = Tipo(c.DataType);
        if (c.IdentityOptions != null)
        {
            tipo = tipo == "integer" || tipo == "smallint" ? "integer" : "bigint";
            sb.Append(tipo).Append(" GENERATED BY DEFAULT AS IDENTITY");
            var io = c.IdentityOptions;
            if (io.IdentitySeed != null)
                sb.Append($" (START WITH {Rinde(io.IdentitySeed)} INCREMENT BY {Rinde(io.IdentityIncrement)})");
        }
        else sb.Append(tipo);
        // Only NOT NULL, PRIMARY KEY and UNIQUE are kept from a column's constraints. A CHECK or
        // FOREIGN KEY there is dropped without error, while SQL Server enforces it.
        foreach (var k in c.Constraints)
        {
            if (k is NullableConstraintDefinition nc && !nc.Nullable) sb.Append(" NOT NULL");
            if (k is UniqueConstraintDefinition uc) sb.Append(uc.IsPrimaryKey ? " PRIMARY KEY" : " UNIQUE");
        }
        if (c.DefaultConstraint != null) sb.Append(" DEFAULT ").Append(Rinde(c.DefaultConstraint.Expression));
        return sb.ToString();
    }

    string Restriccion(ConstraintDefinition k) => k is UniqueConstraintDefinition u
        ? (u.ConstraintIdentifier != null ? "CONSTRAINT " + Id(u.ConstraintIdentifier) + " " : "") + (u.IsPrimaryKey ? "PRIMARY KEY (" : "UNIQUE (")
          + string.Join(", ", u.Columns.Select(c => Rinde(c.Column))) + ")"
        : throw new ErrorTraduccion(102, "The stand-in handles only PRIMARY KEY, UNIQUE and DEFAULT constraints.");

    // The column comment keeps the declared spelling and, for a numeric IDENTITY (stored as
    // bigint), the declared type after "|", so results give them back as SQL Server would.
    string Comentarios(string t, IList<ColumnDefinition> cols) => string.Concat(cols.Select(c =>
    {
        var nombre = c.ColumnIdentifier.Value;
        var tipo = c.IdentityOptions != null && Tipo(c.DataType).StartsWith("numeric") ? "|" + Tipo(c.DataType) : "";
        return nombre == nombre.ToLowerInvariant() && tipo == "" ? "" : $"; COMMENT ON COLUMN {t}.{Id(c.ColumnIdentifier)} IS {Literal(nombre + tipo)}";
    }));

    string CreaTabla(CreateTableStatement ct)
    {
        var t = Tabla(ct.SchemaObjectName);
        var partes = ct.Definition.ColumnDefinitions.Select(Columna).ToList();
        // Other table constraints, such as FOREIGN KEY or CHECK, are dropped here without error,
        // while Restriccion raises 102 for them under ALTER TABLE ... ADD.
        partes.AddRange(ct.Definition.TableConstraints.OfType<UniqueConstraintDefinition>().Select(Restriccion));
        var sb = new StringBuilder($"CREATE TABLE {t} ({string.Join(", ", partes)})");
        sb.Append(Comentarios(t, ct.Definition.ColumnDefinitions));
        sb.Append($"; CREATE TRIGGER tsql_rtrim BEFORE INSERT OR UPDATE ON {t} FOR EACH ROW EXECUTE FUNCTION tsql.rtrim_fila()");
        return sb.ToString();
    }

    // ---- UPDATE / DELETE with FROM ... JOIN ----
    void Aplana(TableReference tr, List<TableReference> tablas, List<string> condiciones)
    {
        if (tr is QualifiedJoin qj)
        {
            Aplana(qj.FirstTableReference, tablas, condiciones);
            Aplana(qj.SecondTableReference, tablas, condiciones);
            condiciones.Add("(" + Rinde(qj.SearchCondition) + ")");
        }
        else if (tr is UnqualifiedJoin uj)
        {
            Aplana(uj.FirstTableReference, tablas, condiciones);
            Aplana(uj.SecondTableReference, tablas, condiciones);
        }
        else tablas.Add(tr);
    }

    // Splits the FROM of an UPDATE/DELETE: returns the target table (with alias) and the rest.
    (string destino, string otras, List<string> condiciones) Desarma(UpdateDeleteSpecificationBase spec)
    {
        var objetivo = ((NamedTableReference)spec.Target).SchemaObject;
        var condiciones = new List<string>();
        if (spec.FromClause == null) return (Rinde(spec.Target), "", condiciones);
        var tablas = new List<TableReference>();
        foreach (var tr in spec.FromClause.TableReferences) Aplana(tr, tablas, condiciones);
        var nombre = objetivo.BaseIdentifier.Value;
        var destino = tablas.OfType<NamedTableReference>().FirstOrDefault(n => string.Equals(n.Alias?.Value, nombre, StringComparison.OrdinalIgnoreCase))
                   ?? tablas.OfType<NamedTableReference>().FirstOrDefault(n => string.Equals(n.SchemaObject.BaseIdentifier.Value, nombre, StringComparison.OrdinalIgnoreCase));
        if (destino == null) return (Rinde(spec.Target), string.Join(", ", tablas.Select(Rinde)), condiciones);
        tablas.Remove(destino);
        return (Rinde(destino), string.Join(", ", tablas.Select(Rinde)), condiciones);
    }

    string Actualiza(UpdateSpecification u)
    {
        var (destino, otras, condiciones) = Desarma(u);
        var sets = u.SetClauses.OfType<AssignmentSetClause>().Select(a =>
            Id(a.Column.MultiPartIdentifier.Identifiers[^1]) + " = " + (a.AssignmentKind == AssignmentKind.Equals ? "" :
                Id(a.Column.MultiPartIdentifier.Identifiers[^1]) + (a.AssignmentKind == AssignmentKind.AddEquals ? " + " : " - ")) + Rinde(a.NewValue));
        var sb = new StringBuilder($"UPDATE {destino} SET {string.Join(", ", sets)}");
        if (otras != "") sb.Append(" FROM ").Append(otras);
        Donde(sb, u.WhereClause, condiciones);
        return sb.ToString();
    }

    string Borra(DeleteSpecification d)
    {
        var (destino, otras, condiciones) = Desarma(d);
        var sb = new StringBuilder($"DELETE FROM {destino}");
        if (otras != "") sb.Append(" USING ").Append(otras);
        Donde(sb, d.WhereClause, condiciones);
        return sb.ToString();
    }

    void Donde(StringBuilder sb, WhereClause w, List<string> condiciones)
    {
        if (w?.SearchCondition != null) condiciones.Add("(" + Rinde(w.SearchCondition) + ")");
        if (condiciones.Count > 0) sb.Append(" WHERE ").Append(string.Join(" AND ", condiciones));
    }
}
