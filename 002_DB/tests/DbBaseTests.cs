/*
 * Exercises DbBase's query helpers against a live database with linkman and zmemo tables:
 * affected-row counts, scalars, data sets and tables, readers, the overloads that take an
 * ArrayList of SqlParameter, and the error text kept in StrError. xUnit builds a new instance for
 * each test, so the constructor empties both tables before every test. The assembly attribute
 * stops tests from running in parallel over those shared tables. Most tests seed three linkman
 * rows through AddThree, and each of its inserts must report one row.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using DB;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

// DbBase against the SQL Server stand-in on 127.0.0.1 (the default connection setting).
public class DbBaseTests
{
    private readonly DbBase db = new DbBase("");

    public DbBaseTests()
    {
        db.ExecuteNonQuery("delete from linkman");
        db.ExecuteNonQuery("delete from zmemo");
    }

    private void AddThree()
    {
        foreach (var c in new[] { "ACME", "Beta", "Gamma" })
            Assert.Equal(1, db.ExecuteNonQuery("insert into linkman (company,xingmin) values('" + c + "','x')"));
    }

    [Fact]
    public void NonQueryAndBoolCountRows()
    {
        AddThree();
        // Beta and Gamma differ from ACME, so two of the three rows change.
        Assert.Equal(2, db.ExecuteNonQuery("update linkman set mobile = '1' where company <> 'ACME'"));
        // A delete that matches nothing still counts as true, so ExecuteBool is expected to report
        // that the statement ran, not that rows changed.
        Assert.True(db.ExecuteBool("delete from linkman where company = 'Nobody'"));
        Assert.Equal(3, db.ExecuteNonQuery("delete from linkman"));
    }

    [Fact]
    public void ScalarGivesCountValueOrNothing()
    {
        AddThree();
        Assert.Equal(3, db.ExecuteScalar("select count(*) from linkman"));
        Assert.Equal("Beta", db.ExecuteScalar("select top 1 company from linkman where company > 'ACME' order by company"));
        // A query that finds no row is expected to give null rather than throw.
        Assert.Null(db.ExecuteScalar("select company from linkman where company = 'Nobody'"));
    }

    [Fact]
    public void LoadsFillNamedTablesAndClearFirst()
    {
        AddThree();
        var ds = db.LoadDateSet("select company from linkman order by id");
        Assert.Equal("ACME", ds.Tables[0].Rows[0]["company"]);
        Assert.Equal(3, db.Loadtable("select * from linkman").Rows.Count);
        var dat = new DataSet();
        db.LoadDSet(dat, "linkman", "select * from linkman");
        // Loading again under the same table name must replace the rows, not add to them: one row
        // is left although the first load brought three.
        db.LoadDSet(dat, "linkman", "select * from linkman where company = 'Beta'");
        Assert.Equal(1, dat.Tables["linkman"].Rows.Count);
        Assert.IsType<int>(dat.Tables["linkman"].Rows[0]["id"]);
    }

    [Fact]
    public void ReaderReadsRows()
    {
        AddThree();
        using (var r = db.CreateOleDbDataReader("select company from linkman order by company desc"))
        {
            Assert.True(r.Read());
            Assert.Equal("Gamma", r.GetString(0));
        }
    }

    [Fact]
    public void ParameterOverloadsBindValues()
    {
        var when = new DateTime(2024, 3, 5, 8, 30, 0);
        var p = new ArrayList { new SqlParameter("@s", "O'Neil"), new SqlParameter("@d", when), new SqlParameter("@n", true) };
        Assert.Equal(1, db.ExecuteNonQuery("insert into zmemo (zsubject,mdate,nme) values(@s,@d,@n)", p));
        Assert.True(db.ExecuteBool("update zmemo set mnote = @s where zsubject = @s", new ArrayList { new SqlParameter("@s", "O'Neil") }));
        Assert.Equal(when, db.ExecuteScalar("select mdate from zmemo where mdate <= @d", new ArrayList { new SqlParameter("@d", when) }));
        var t = db.LoadDateSet("select * from zmemo where zsubject = @s", new ArrayList { new SqlParameter("@s", "O'Neil") }).Tables[0];
        Assert.Equal(true, t.Rows[0]["nme"]);
        Assert.Equal("O'Neil", t.Rows[0]["mnote"]);
        var dat = new DataSet();
        // The cast picks the SqlParameter(string, object) constructor; a bare 0 would convert to
        // SqlDbType and pick that overload instead.
        db.LoadDSet(dat, "m", "select format(mdate,'yyyy-MM-dd HH:mm') as d from zmemo where id > @i", new ArrayList { new SqlParameter("@i", (object)0) });
        Assert.Equal("2024-03-05 08:30", dat.Tables["m"].Rows[0]["d"]);
        using (var r = db.CreateOleDbDataReader("select zsubject from zmemo where nme = @n", new ArrayList { new SqlParameter("@n", true) }))
            Assert.True(r.Read());
    }

    [Fact]
    public void BadSqlSetsStrError()
    {
        // Failures are expected back as 0, false, null or a null table, with the server's message
        // in StrError, rather than as exceptions.
        Assert.Equal(0, db.ExecuteNonQuery("update nosuchtable set x = 1"));
        Assert.Contains("nosuchtable", db.StrError);
        Assert.False(db.ExecuteBool("delete from nosuchtable"));
        Assert.Null(db.ExecuteScalar("select nosuchcolumn from linkman"));
        Assert.NotEqual("", db.StrError);
        Assert.Null(db.Loadtable("select * from nosuchtable"));
    }

    [Fact]
    public void MissingServerGivesConnectionError()
    {
        var other = new DbBase("");
        // Port 1 on the loopback address is expected to have no server, and the two-second timeout
        // keeps the failure quick.
        var gone = new DbBase("Data Source=127.0.0.1,1;Initial Catalog=DAT;User ID=myuser;password =PASSWORD_PLACEHOLDER;Connect Timeout=2");
        Assert.Null(gone.ExecuteScalar("select 1"));
        Assert.StartsWith("数据库连接错误：", gone.StrError);
        // The failed instance must leave others untouched: a separate instance still answers 1.
        Assert.Equal(1, other.ExecuteScalar("select 1"));
    }
}
