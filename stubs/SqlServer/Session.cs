// Stands in for one SQL Server client session: login (checked against the stand-in's logins),
// SQL batches, RPC calls (sp_executesql), bulk loads, and the server-side statements and procedures
// the parts send (USE, CREATE DATABASE/LOGIN/USER, sp_addlogin, sp_adduser, sp_addsrvrolemember,
// GRANT, sp_rename, BACKUP DATABASE). Every other statement runs on MariaDB after translation.
using System.Data;
using System.Diagnostics;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;
using MySqlConnector;

namespace SqlServerStandIn;

/// <summary>
/// Serves one TDS connection, handling each message in turn on its thread. Every message is
/// dispatched by type. Parsed T-SQL is walked statement by statement, and whatever is not handled
/// here is translated and run on the session's own MariaDB connection. Logins and database users
/// live in a separate metadata database reached through short-lived connections. Each request gets
/// one response, and after login a failing request reports an error without closing the session.
/// </summary>
sealed class Session
{
    public const string MetaDb = "standin_meta";
    static int nextSpid = 51;
    readonly TdsStream io;
    readonly Settings cfg;
    MySqlConnection db;
    string login, loginDb, database;
    bool sysadmin, noCount, fmtOnly;
    Dictionary<string, object> args = new(StringComparer.OrdinalIgnoreCase);
    TdsResponse resp;
    (string Table, List<string> Columns)? bulk;
    readonly Dictionary<string, bool> ordTables = new();

    public Session(Stream s, Settings cfg) { io = new TdsStream(s); this.cfg = cfg; }

    public void Run()
    {
        try
        {
            while (io.Read() is { } m)
            {
                try
                {
                    if ((m.Status & 0x08) != 0 && db != null) Reset();
                    if (m.Type is not (0x12 or 0x10) && db == null) throw new TdsException(18456, "Login first.", 14);
                    switch (m.Type)
                    {
                        case 0x12: PreLogin(); break;
                        case 0x10: if (!Login(m.Data)) return; break;
                        case 0x01: Batch(m.Data); break;
                        case 0x03: Rpc(m.Data); break;
                        case 0x07: BulkLoad(m.Data); break;
                        // Answers an attention with a DONE carrying the attention flag and cancels
                        // nothing, since the previous request has already finished before this
                        // message is read; SQL Server would stop the running request.
                        case 0x06: { var r = new TdsResponse(false); r.U8(0xFD); r.U16(0x20); r.U16(0); r.U64(0); io.Write(4, r.Ms.ToArray()); break; }
                        default: throw new TdsException(50000, $"The stand-in does not take TDS message type {m.Type}.");
                    }
                }
                catch (Exception e) when (e is not IOException and not SocketException)
                {
                    // A request the stand-in cannot serve ends with an error, not with the session.
                    Log("FAILED " + e);
                    var r = new TdsResponse(false);
                    r.Error(e is TdsException t ? t.Number : 50000, e.Message, e is TdsException t2 ? t2.Class : (byte)16);
                    io.Write(4, r.Finish());
                    if (db == null) return;
                }
            }
        }
        catch (IOException) { }
        catch (SocketException) { }
        catch (Exception e) { Log("SESSION " + e); }
        finally { db?.Dispose(); }
    }

    // ---------------- login ----------------
    void PreLogin()
    {
        var r = new TdsResponse(false);
        // VERSION, ENCRYPTION (not supported), INSTOPT, MARS (off), terminator; then the data.
        byte[] opts = { 0, 1, 3, 4 }; byte[][] data = { new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, new byte[] { 0 } };
        int off = opts.Length * 5 + 1;
        for (int i = 0; i < opts.Length; i++)
        {
            r.U8(opts[i]); r.U8(off >> 8); r.U8(off & 0xFF); r.U8(0); r.U8(data[i].Length); off += data[i].Length;
        }
        r.U8(0xFF);
        foreach (var d in data) r.Bytes(d);
        io.Write(4, r.Ms.ToArray());
    }

    bool Login(byte[] b)
    {
        var rd = new TdsReader(b);
        string Str(int at, bool password = false)
        {
            rd.Pos = at; int ib = rd.U16(), cch = rd.U16();
            var raw = b.AsSpan(ib, cch * 2).ToArray();
            if (password) for (int i = 0; i < raw.Length; i++) { int x = raw[i] ^ 0xA5; raw[i] = (byte)((x & 0x0F) << 4 | x >> 4); }
            return Encoding.Unicode.GetString(raw);
        }
        rd.Pos = 8; int packetSize = (int)rd.U32();
        string user = Str(40), pw = Str(44, true), dbName = Str(68);
        var r = new TdsResponse(false);
        try
        {
            if (!CheckLogin(user, pw, out sysadmin)) throw new TdsException(18456, $"Login failed for user '{user}'.", 14);
            login = user;
            db = new MySqlConnection(cfg.MariaDb);
            db.Open();
            if (dbName == "") dbName = LoginDefaultDb(user);
            if (!DatabaseExists(dbName) || !MayUse(dbName))
                throw new TdsException(4060, $"Cannot open database \"{dbName}\" requested by the login. The login failed.", 11);
            db.ChangeDatabase(dbName);
            loginDb = database = dbName;
        }
        catch (TdsException e)
        {
            r.Error(e.Number, e.Message, e.Class);
            if (e.Number != 18456) r.Error(18456, $"Login failed for user '{user}'.", 14);
            io.Write(4, r.Finish());
            return false;
        }
        io.PacketSize = Math.Clamp(packetSize == 0 ? 4096 : packetSize, 512, 32767);
        r.EnvChange(1, database, "master");
        r.Error(5701, $"Changed database context to '{database}'.", 0, info: true);
        r.EnvChange(7, TdsResponse.Collation, Array.Empty<byte>());
        r.EnvChange(2, "us_english", "");
        r.EnvChange(4, io.PacketSize.ToString(), "4096");
        // LOGINACK: interface, TDS 7.4 (sent high byte first), program name, program version.
        var ack = new TdsResponse(false);
        ack.U8(1); ack.Bytes(new byte[] { 0x74, 0, 0, 4 }); ack.BVarChar("Microsoft SQL Server"); ack.Bytes(new byte[] { 15, 0, 0x07, 0xD0 });
        r.U8(0xAD); r.U16((int)ack.Ms.Length); r.Bytes(ack.Ms.ToArray());
        io.Write(4, r.Finish());
        return true;
    }

    bool CheckLogin(string user, string pw, out bool admin)
    {
        admin = true;
        if (user.Equals(cfg.AdminLogin, StringComparison.OrdinalIgnoreCase)) return pw == cfg.AdminPassword;
        using var c = Meta();
        using var cmd = new MySqlCommand("SELECT pwhash, sysadmin FROM logins WHERE name = @n", c);
        cmd.Parameters.AddWithValue("@n", user);
        using var rd = cmd.ExecuteReader();
        if (!rd.Read()) { admin = false; return false; }
        admin = rd.GetBoolean(1);
        return rd.GetString(0) == Hash(pw);
    }

    string LoginDefaultDb(string user)
    {
        using var c = Meta();
        using var cmd = new MySqlCommand("SELECT defdb FROM logins WHERE name = @n", c);
        cmd.Parameters.AddWithValue("@n", user);
        return cmd.ExecuteScalar() as string ?? "master";
    }

    bool MayUse(string dbName)
    {
        if (sysadmin || dbName.Equals("master", StringComparison.OrdinalIgnoreCase)) return true;
        using var c = Meta();
        using var cmd = new MySqlCommand("SELECT COUNT(*) FROM users WHERE db = @d AND login = @l", c);
        cmd.Parameters.AddWithValue("@d", dbName.ToLowerInvariant()); cmd.Parameters.AddWithValue("@l", login);
        return Convert.ToInt32(cmd.ExecuteScalar()) > 0;
    }

    bool DatabaseExists(string name)
    {
        if (name.Equals(MetaDb, StringComparison.OrdinalIgnoreCase)) return false;
        using var cmd = new MySqlCommand("SELECT COUNT(*) FROM information_schema.SCHEMATA WHERE SCHEMA_NAME = @n", db);
        cmd.Parameters.AddWithValue("@n", name.ToLowerInvariant());
        return Convert.ToInt32(cmd.ExecuteScalar()) > 0;
    }

    MySqlConnection Meta()
    {
        var c = new MySqlConnection(cfg.MariaDb);
        c.Open(); c.ChangeDatabase(MetaDb);
        return c;
    }

    static string Hash(string pw) => Convert.ToHexString(SHA256.HashData(Encoding.UTF8.GetBytes(pw)));

    void Reset()
    {
        noCount = fmtOnly = false; bulk = null; ordTables.Clear();
        // Resets only this session's options, pending bulk target, cached table lookups and
        // database, not MariaDB session state such as temporary tables, which sp_reset_connection
        // in SQL Server also drops.
        if (database != loginDb) { db.ChangeDatabase(loginDb); database = loginDb; }
    }

    // ---------------- requests ----------------
    static int SkipHeaders(byte[] b) => b.Length >= 4 ? BitConverter.ToInt32(b, 0) : 0;

    void Batch(byte[] data)
    {
        int at = SkipHeaders(data);
        string sql = Encoding.Unicode.GetString(data, at, data.Length - at);
        args = new(StringComparer.OrdinalIgnoreCase);
        resp = new TdsResponse(false);
        RunSql(sql);
        io.Write(4, resp.Finish());
    }

    void Rpc(byte[] data)
    {
        var rd = new TdsReader(data, SkipHeaders(data));
        var all = new MemoryStream();
        while (rd.More)
        {
            int nameLen = rd.U16();
            // Of the system procedures sent by number, only sp_executesql is named here; any
            // other, such as sp_prepexec, ends in the 'Could not find stored procedure' error,
            // whereas SQL Server runs it.
            string proc = nameLen == 0xFFFF ? (rd.U16() switch { 10 => "sp_executesql", var id => "proc#" + id }) : rd.Ucs2(nameLen);
            rd.U16();
            var pars = new List<(string Name, object Value)>();
            while (rd.More && rd.B[rd.Pos] is not (0x80 or 0xFF or 0xFE))
            {
                string name = rd.BVarChar(); rd.U8();
                var t = TdsType.Read(rd, false);
                pars.Add((name, t.ReadValue(rd, false)));
            }
            if (rd.More) rd.U8();
            resp = new TdsResponse(true);
            args = new(StringComparer.OrdinalIgnoreCase);
            if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) && pars.Count > 0)
            {
                foreach (var p in pars.Skip(2)) args[p.Name] = p.Value;
                RunSql(pars[0].Value as string ?? "");
            }
            else Guard(() => Procedure(proc.Split('.')[^1], pars.Select(p => p.Value).ToList()));
            all.Write(resp.Finish());
        }
        io.Write(4, all.ToArray());
    }

    void RunSql(string sql)
    {
        var parser = new TSql160Parser(true);
        var script = parser.Parse(new StringReader(sql), out var errors) as TSqlScript;
        if (errors.Count > 0)
        {
            resp.Error(102, $"Incorrect syntax near line {errors[0].Line}: {errors[0].Message}", 15);
            Log($"PARSE {errors[0].Message} :: {sql}");
            return;
        }
        foreach (var batch in script.Batches)
            if (!Guard(() => Statements(batch.Statements), sql)) return;
    }

    bool Guard(Action a, string sql = null)
    {
        try { a(); return true; }
        catch (TdsException e) { resp.Error(e.Number, e.Message, e.Class); Log($"ERROR {e.Message} :: {sql}"); }
        catch (MySqlException e) { var (n, msg) = MapError(e); resp.Error(n, msg); Log($"ERROR {e.Message} :: {sql}"); }
        catch (Exception e) when (e is not IOException) { resp.Error(50000, e.Message); Log($"ERROR {e} :: {sql}"); }
        return false;
    }

    static (int, string) MapError(MySqlException e) => e.ErrorCode switch
    {
        MySqlErrorCode.DuplicateKeyEntry => (2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key. " + e.Message),
        MySqlErrorCode.TableExists => (2714, "There is already an object named " + e.Message.Split('\'').ElementAtOrDefault(1) + " in the database."),
        MySqlErrorCode.NoSuchTable => (208, "Invalid object name '" + e.Message.Split('\'').ElementAtOrDefault(1)?.Split('.')[^1] + "'."),
        MySqlErrorCode.BadFieldError => (207, "Invalid column name '" + e.Message.Split('\'').ElementAtOrDefault(1) + "'."),
        MySqlErrorCode.DataTooLong => (8152, "String or binary data would be truncated. " + e.Message),
        MySqlErrorCode.ColumnCannotBeNull => (515, "Cannot insert the value NULL into column. " + e.Message),
        _ => (50000, e.Message)
    };

    void Statements(IEnumerable<TSqlStatement> list) { foreach (var s in list) Statement(s); }

    void Statement(TSqlStatement s)
    {
        switch (s)
        {
            case BeginEndBlockStatement b: Statements(b.StatementList.Statements); break;
            case IfStatement i:
                // The IF predicate is judged by MariaDB through a one-row SELECT CASE, so it must
                // still be valid after translation; SQL Server evaluates it itself.
                if (Convert.ToInt32(Scalar("SELECT CASE WHEN " + Translator.Sql(i.Predicate) + " THEN 1 ELSE 0 END")) == 1) Statement(i.ThenStatement);
                else if (i.ElseStatement != null) Statement(i.ElseStatement);
                break;
            case UseStatement u: Use(u.DatabaseName.Value); resp.StatementDone(0, null); break;
            case PredicateSetStatement ps:
                if (ps.Options.HasFlag(SetOptions.NoCount)) noCount = ps.IsOn;
                if (ps.Options.HasFlag(SetOptions.FmtOnly)) fmtOnly = ps.IsOn;
                break;
            // Isolation level changes are accepted and ignored, unlike SQL Server, which applies
            // them to the session's later transactions.
            case SetTransactionIsolationLevelStatement: break;
            case CreateDatabaseStatement c:
                if (DatabaseExists(c.DatabaseName.Value))
                    throw new TdsException(1801, $"Database '{c.DatabaseName.Value}' already exists. Choose a different database name.");
                // Only the name is used; file, size and collation options of CREATE DATABASE are
                // dropped.
                Run("CREATE DATABASE " + Translator.Q(c.DatabaseName.Value), null);
                break;
            case ExecuteStatement e:
                {
                    if (e.ExecuteSpecification.ExecutableEntity is not ExecutableProcedureReference pr || pr.ProcedureReference?.ProcedureReference == null)
                        throw new TdsException(50000, "The stand-in runs only named procedures.");
                    var vals = pr.Parameters.Select(p => p.ParameterValue switch
                    {
                        Literal l => (object)l.Value,
                        VariableReference v => args.TryGetValue(v.Name, out var x) ? x : throw new TdsException(137, $"Must declare the scalar variable \"{v.Name}\"."),
                        _ => throw new TdsException(50000, "The stand-in takes only literal procedure arguments.")
                    }).ToList();
                    Procedure(pr.ProcedureReference.ProcedureReference.Name.BaseIdentifier.Value, vals);
                    break;
                }
            case CreateLoginStatement c:
                AddLogin(c.Name.Value, c.Source is PasswordCreateLoginSource p ? p.Password.Value : throw new TdsException(50000, "Only logins with a password are taken."), null);
                break;
            case CreateUserStatement c: AddUser(c.Name.Value, c.UserLoginOption?.Identifier?.Value ?? c.Name.Value); break;
            case GrantStatement g: Grant(g); break;
            case BackupDatabaseStatement b: Backup(b); break;
            case InsertBulkStatement ib:
                bulk = (ib.To.BaseIdentifier.Value, ib.ColumnDefinitions.Select(c => c.Column.ColumnIdentifier.Value).ToList());
                resp.StatementDone(0, null);
                break;
            case SelectStatement sel:
                {
                    string sql = Translator.Sql(sel, true, HasOrd);
                    // SET FMTONLY ON still runs the query on MariaDB, wrapped to return no rows,
                    // whereas SQL Server only sends the result's metadata.
                    if (fmtOnly) sql = "SELECT * FROM (" + sql + ") AS fmt LIMIT 0";
                    Query(sql);
                    break;
                }
            case InsertStatement or UpdateStatement or DeleteStatement:
                Run(Translator.Sql(s), s is InsertStatement ? TdsResponse.CmdInsert : s is UpdateStatement ? TdsResponse.CmdUpdate : TdsResponse.CmdDelete);
                break;
            default: Run(Translator.Sql(s), null); break;
        }
    }

    MySqlCommand Cmd(string sql)
    {
        var c = new MySqlCommand(sql, db) { CommandTimeout = 0 };
        foreach (var a in args) c.Parameters.AddWithValue(a.Key, a.Value);
        if (cfg.LogSql) Log("SQL " + sql);
        return c;
    }

    /// <summary>sql with the request's parameters and, as @v0, @v1..., the values given here.</summary>
    MySqlCommand Cmd(string sql, object[] vals)
    {
        var c = Cmd(sql);
        for (int i = 0; i < vals.Length; i++) c.Parameters.AddWithValue("@v" + i, vals[i]);
        return c;
    }

    object Scalar(string sql, params object[] vals) { using var c = Cmd(sql, vals); return c.ExecuteScalar(); }

    /// <summary>Runs a statement that returns no rows; cmd is the DML kind whose row count SQL Server reports.</summary>
    void Run(string sql, ushort? cmd)
    {
        using var c = Cmd(sql);
        if (cmd == null) ordTables.Clear();
        int n = c.ExecuteNonQuery();
        resp.StatementDone(cmd ?? 0, cmd.HasValue && !noCount ? n : null);
    }

    /// <summary>Whether the table has the hidden insertion-order column (cached until the session's next DDL or reset).</summary>
    bool HasOrd(SchemaObjectName n)
    {
        if (n.SchemaIdentifier?.Value?.ToLowerInvariant() is "information_schema" or "sys") return false;
        string dbName = n.DatabaseIdentifier?.Value ?? database, key = (dbName + "." + n.BaseIdentifier.Value).ToLowerInvariant();
        if (!ordTables.TryGetValue(key, out bool has))
            ordTables[key] = has = Convert.ToInt32(Scalar("SELECT COUNT(*) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = @v0 AND TABLE_NAME = @v1 AND COLUMN_NAME = @v2",
                dbName.ToLowerInvariant(), n.BaseIdentifier.Value, Translator.Ord)) > 0;
        return has;
    }

    void Query(string sql, params object[] vals)
    {
        using var c = Cmd(sql, vals);
        using var rd = c.ExecuteReader();
        SendResult(rd);
    }

    void SendResult(MySqlDataReader rd)
    {
        var schema = rd.GetColumnSchema();
        var cols = schema.Select(ToTds).ToList();
        resp.ColMetadata(cols);
        long n = 0;
        var vals = new object[cols.Count];
        while (rd.Read())
        {
            for (int i = 0; i < cols.Count; i++)
                try { vals[i] = rd.GetValue(i); } catch (MySqlConversionException) { vals[i] = DBNull.Value; }
            resp.Row(cols, vals);
            n++;
        }
        resp.StatementDone(TdsResponse.CmdSelect, noCount ? null : n);
    }

    /// <summary>The SQL Server type a MariaDB result column is reported as.</summary>
    static TdsColumn ToTds(System.Data.Common.DbColumn c)
    {
        string name = c.ColumnName ?? "";
        var t = new TdsType();
        var mt = c is MySqlDbColumn m ? m.ProviderType : MySqlDbType.VarChar;
        int size = c.ColumnSize ?? 0;
        void Str(byte type, int chars) { t.T = type; if (chars > 4000 || chars <= 0) { t.Plp = true; t.T = TdsType.NVARCHAR; } else t.Len = chars * 2; }
        void Bin(int len) { t.T = TdsType.BIGVARBIN; if (len > 8000 || len <= 0) t.Plp = true; else t.Len = len; }
        switch (mt)
        {
            case MySqlDbType.Bool: case MySqlDbType.Bit: t.T = TdsType.BITN; t.Len = 1; break;
            case MySqlDbType.UByte: t.T = TdsType.INTN; t.Len = 1; break;
            case MySqlDbType.Byte: case MySqlDbType.Int16: t.T = TdsType.INTN; t.Len = 2; break;
            case MySqlDbType.UInt16: case MySqlDbType.Int24: case MySqlDbType.UInt24: case MySqlDbType.Int32: t.T = TdsType.INTN; t.Len = 4; break;
            case MySqlDbType.UInt32: case MySqlDbType.Int64: case MySqlDbType.UInt64: case MySqlDbType.Year: t.T = TdsType.INTN; t.Len = 8; break;
            case MySqlDbType.Float: t.T = TdsType.FLTN; t.Len = 4; break;
            case MySqlDbType.Double: t.T = TdsType.FLTN; t.Len = 8; break;
            case MySqlDbType.Decimal: case MySqlDbType.NewDecimal:
                t.T = TdsType.DECIMALN; t.Scale = (byte)Math.Min(c.NumericScale ?? 0, 38);
                t.Prec = (byte)Math.Clamp(c.NumericPrecision ?? 18, Math.Max(1, (int)t.Scale), 38); break;
            // MariaDB DATE columns go out as datetime, so clients read them with a midnight time
            // part.
            case MySqlDbType.DateTime: case MySqlDbType.Timestamp: case MySqlDbType.Date: case MySqlDbType.Newdate: t.T = TdsType.DATETIMN; t.Len = 8; break;
            case MySqlDbType.Null: t.T = TdsType.INTN; t.Len = 4; break;
            case MySqlDbType.String: Str(TdsType.NCHAR, size); break;
            case MySqlDbType.VarChar: case MySqlDbType.VarString: case MySqlDbType.Enum: case MySqlDbType.Set: case MySqlDbType.Time: Str(TdsType.NVARCHAR, size); break;
            case MySqlDbType.TinyText: case MySqlDbType.Text: case MySqlDbType.MediumText: case MySqlDbType.LongText: case MySqlDbType.JSON: Str(TdsType.NVARCHAR, 0); break;
            case MySqlDbType.Binary: case MySqlDbType.VarBinary: Bin(size); break;
            default: Bin(0); break;
        }
        if (name.EndsWith(Translator.AsInt)) { name = name[..^Translator.AsInt.Length]; t = new TdsType { T = TdsType.INTN, Len = 4 }; }
        if (name == Translator.NoName) name = "";
        return new TdsColumn { Name = name, Type = t };
    }

    void Use(string name)
    {
        if (!DatabaseExists(name))
            throw new TdsException(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
        if (!MayUse(name))
            throw new TdsException(916, $"The server principal \"{login}\" is not able to access the database \"{name}\" under the current security context.", 14);
        db.ChangeDatabase(name);
        resp.EnvChange(1, name, database);
        database = name;
    }

    // ---------------- procedures and security ----------------
    void Procedure(string name, List<object> a)
    {
        string A(int i) => i < a.Count && a[i] is not DBNull and not null ? Convert.ToString(a[i]) : null;
        switch (name.ToLowerInvariant())
        {
            case "sp_addlogin": AddLogin(A(0), A(1) ?? "", A(2)); break;
            case "sp_adduser": AddUser(A(1) ?? A(0), A(0)); break;
            case "sp_addsrvrolemember":
                {
                    RequireAdmin();
                    // Only the sysadmin role is taken; SQL Server also accepts its other fixed
                    // server roles, such as serveradmin or dbcreator.
                    if (!A(1).Equals("sysadmin", StringComparison.OrdinalIgnoreCase)) throw new TdsException(15402, $"'{A(1)}' is not a fixed server role.");
                    if (MetaExec("UPDATE logins SET sysadmin = 1 WHERE name = @a", A(0)) == 0 && !A(0).Equals(cfg.AdminLogin, StringComparison.OrdinalIgnoreCase))
                        throw new TdsException(15007, $"'{A(0)}' is not a valid login or you do not have permission.");
                    break;
                }
            case "sp_rename":
                {
                    var parts = A(0).Split('.').Select(x => x.Trim('[', ']')).ToArray();
                    if ((A(2) ?? "").Equals("COLUMN", StringComparison.OrdinalIgnoreCase))
                    {
                        if (parts.Length < 2) throw new TdsException(15248, "Either the parameter @objname is ambiguous or the claimed @objtype (COLUMN) is wrong.");
                        if (Convert.ToInt32(Scalar("SELECT COUNT(*) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @v0 AND COLUMN_NAME = @v1", parts[^2], A(1))) > 0)
                            throw new TdsException(15335, $"Error: The new name '{A(1)}' is already in use as a COLUMN name and would cause a duplicate that is not permitted.");
                        Run($"ALTER TABLE {Translator.Q(parts[^2])} RENAME COLUMN {Translator.Q(parts[^1])} TO {Translator.Q(A(1))}", null);
                    }
                    else Run($"RENAME TABLE {Translator.Q(parts[^1])} TO {Translator.Q(A(1))}", null);
                    resp.Error(15477, "Caution: Changing any part of an object name could break scripts and stored procedures.", 0, info: true);
                    break;
                }
            case "sp_tablecollations_100":
                {
                    // What SqlBulkCopy asks before a bulk load: each column's collation.
                    var table = new TSql160Parser(true).ParseSchemaObjectName(new StringReader(A(0)), out _)?.BaseIdentifier.Value ?? A(0);
                    // The reply has the columns SqlBulkCopy reads, but tds_collation is always
                    // NULL, every character column claims one fixed collation, and the hidden
                    // insertion-order column is left out.
                    Query("SELECT ORDINAL_POSITION AS colid, COLUMN_NAME AS name, CAST(NULL AS BINARY(5)) AS tds_collation, " +
                          "CASE WHEN CHARACTER_SET_NAME IS NULL THEN NULL ELSE 'SQL_Latin1_General_CP1_CI_AS' END AS collation_name " +
                          "FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @v0 AND COLUMN_NAME <> @v1 ORDER BY ORDINAL_POSITION", table, Translator.Ord);
                    break;
                }
            default: throw new TdsException(2812, $"Could not find stored procedure '{name}'.");
        }
    }

    void RequireAdmin()
    {
        if (!sysadmin) throw new TdsException(15247, "User does not have permission to perform this action.");
    }

    int MetaExec(string sql, params object[] vals)
    {
        using var c = Meta();
        using var cmd = new MySqlCommand(sql, c);
        for (int i = 0; i < vals.Length; i++) cmd.Parameters.AddWithValue("@" + (char)('a' + i), vals[i] ?? DBNull.Value);
        return cmd.ExecuteNonQuery();
    }

    void AddLogin(string name, string password, string defDb)
    {
        RequireAdmin();
        if (name.Equals(cfg.AdminLogin, StringComparison.OrdinalIgnoreCase) || Convert.ToInt32(MetaScalar("SELECT COUNT(*) FROM logins WHERE name = @a", name)) > 0)
            throw new TdsException(15025, $"The server principal '{name}' already exists.");
        MetaExec("INSERT INTO logins (name, pwhash, sysadmin, defdb) VALUES (@a, @b, 0, @c)", name, Hash(password), defDb);
    }

    object MetaScalar(string sql, params object[] vals)
    {
        using var c = Meta();
        using var cmd = new MySqlCommand(sql, c);
        for (int i = 0; i < vals.Length; i++) cmd.Parameters.AddWithValue("@" + (char)('a' + i), vals[i]);
        return cmd.ExecuteScalar();
    }

    void AddUser(string user, string forLogin)
    {
        RequireAdmin();
        if (Convert.ToInt32(MetaScalar("SELECT COUNT(*) FROM logins WHERE name = @a", forLogin)) == 0)
            throw new TdsException(15007, $"'{forLogin}' is not a valid login or you do not have permission.");
        if (Convert.ToInt32(MetaScalar("SELECT COUNT(*) FROM users WHERE db = @a AND (name = @b OR login = @c)", database.ToLowerInvariant(), user, forLogin)) > 0)
            throw new TdsException(15023, $"User, group, or role '{user}' already exists in the current database.");
        MetaExec("INSERT INTO users (db, name, login) VALUES (@a, @b, @c)", database.ToLowerInvariant(), user, forLogin);
    }

    void Grant(GrantStatement g)
    {
        // GRANT stores no permission, unlike SQL Server. It only checks, for an administrator,
        // that the object can be read and that each named principal is a user of the current
        // database, and access is never checked against grants later.
        RequireAdmin();
        var obj = g.SecurityTargetObject?.ObjectName?.MultiPartIdentifier?.Identifiers;
        if (obj != null) Scalar("SELECT 1 FROM " + Translator.Q(obj[^1].Value) + " LIMIT 0");
        foreach (var p in g.Principals)
        {
            string who = p.Identifier?.Value;
            if (who != null && Convert.ToInt32(MetaScalar("SELECT COUNT(*) FROM users WHERE db = @a AND name = @b", database.ToLowerInvariant(), who)) == 0)
                throw new TdsException(15151, $"Cannot find the user '{who}', because it does not exist or you do not have permission.");
        }
    }

    /// <summary>BACKUP DATABASE ... TO DISK: a MariaDB dump of the database (restorable with the mariadb client)
    /// written, or with NOINIT appended, to the named file.</summary>
    void Backup(BackupDatabaseStatement b)
    {
        RequireAdmin();
        string name = b.DatabaseName.Identifier?.Value ?? (b.DatabaseName.ValueExpression as Literal)?.Value;
        if (name == null || !DatabaseExists(name)) throw new TdsException(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
        var dev = b.Devices.FirstOrDefault(d => d.DeviceType == DeviceType.Disk)?.PhysicalDevice as Literal
            ?? throw new TdsException(3201, "Cannot open backup device. Only TO DISK = 'file' is taken.");
        string path = dev.Value.Replace('\\', '/');
        // A Windows path loses its drive letter and takes forward slashes, so 'C:\bak\x.bak' is
        // written to '/bak/x.bak' on this machine.
        if (path.Length > 1 && path[1] == ':') path = path[2..];
        bool init = b.Options.Any(o => o.OptionKind == BackupOptionKind.Init || o.OptionKind == BackupOptionKind.Format);
        var dir = Path.GetDirectoryName(Path.GetFullPath(path));
        if (!Directory.Exists(dir)) throw new TdsException(3201, $"Cannot open backup device '{dev.Value}'. Operating system error 3(The system cannot find the path specified.).");
        var csb = new MySqlConnectionStringBuilder(cfg.MariaDb);
        var psi = new ProcessStartInfo(cfg.DumpProgram) { RedirectStandardOutput = true, RedirectStandardError = true };
        foreach (var a in new[] { "--user=" + csb.UserID, "--single-transaction", "--routines", "--databases", name.ToLowerInvariant() }) psi.ArgumentList.Add(a);
        if (csb.ConnectionProtocol == MySqlConnectionProtocol.UnixSocket) psi.ArgumentList.Insert(0, "--socket=" + csb.Server);
        else { psi.ArgumentList.Insert(0, "--host=" + csb.Server); psi.ArgumentList.Insert(1, "--port=" + csb.Port); }
        if (!string.IsNullOrEmpty(csb.Password)) psi.Environment["MYSQL_PWD"] = csb.Password;
        using var p = Process.Start(psi);
        // The file holds the text of a MariaDB dump, not a SQL Server backup, so RESTORE cannot
        // read it.
        using (var f = new FileStream(path, init ? FileMode.Create : FileMode.Append)) p.StandardOutput.BaseStream.CopyTo(f);
        string err = p.StandardError.ReadToEnd();
        p.WaitForExit();
        if (p.ExitCode != 0) throw new TdsException(3013, "BACKUP DATABASE is terminating abnormally. " + err.Trim());
        resp.Error(3014, $"BACKUP DATABASE successfully processed to '{dev.Value}'.", 0, info: true);
    }

    // ---------------- bulk load (SqlBulkCopy) ----------------
    void BulkLoad(byte[] data)
    {
        resp = new TdsResponse(false);
        args = new(StringComparer.OrdinalIgnoreCase);
        Guard(() =>
        {
            if (bulk is not { } target) throw new TdsException(4801, "Bulk load data was not expected.");
            bulk = null;
            var rd = new TdsReader(data);
            if (rd.U8() != 0x81) throw new TdsException(4801, "Bulk load data lacks its column metadata.");
            int n = rd.U16();
            var types = new TdsType[n]; var names = new string[n];
            for (int i = 0; i < n; i++) { rd.U32(); rd.U16(); types[i] = TdsType.Read(rd, true); names[i] = rd.BVarChar(); }
            var rows = new List<object[]>();
            while (rd.More && rd.U8() == 0xD1)
            {
                var row = new object[n];
                for (int i = 0; i < n; i++) row[i] = types[i].ReadValue(rd, true);
                rows.Add(row);
            }
            string head = "INSERT INTO " + Translator.Q(target.Table) + " (" + string.Join(", ", names.Select(Translator.Q)) + ") VALUES ";
            // Rows go to MariaDB as multi-row INSERTs of up to 200 rows each, so 450 rows take
            // three commands. The INSERT BULK options are not used, unlike SQL Server, which
            // honours them.
            for (int start = 0; start < rows.Count; start += 200)
            {
                var chunk = rows.Skip(start).Take(200).ToList();
                using var c = new MySqlCommand(head + string.Join(", ", chunk.Select((r, ri) => "(" + string.Join(", ", r.Select((_, ci) => $"@b{ri}_{ci}")) + ")")), db);
                for (int ri = 0; ri < chunk.Count; ri++)
                    for (int ci = 0; ci < n; ci++) c.Parameters.AddWithValue($"@b{ri}_{ci}", chunk[ri][ci]);
                c.ExecuteNonQuery();
            }
            resp.StatementDone(TdsResponse.CmdBulk, rows.Count);
        }, "bulk load");
        io.Write(4, resp.Finish());
    }

    static readonly object logLock = new();
    static void Log(string s) { lock (logLock) Console.WriteLine(DateTime.Now.ToString("HH:mm:ss ") + s); }
}
