// Stand-in for SQL Server: a connection to PostgreSQL that takes SQL Server's connection-string keys.
using System;
using System.Data;
using System.Data.Common;
using Npgsql;

namespace SqlServerStandIn
{
    public sealed class StandInConnection : DbConnection
    {
        internal readonly NpgsqlConnection Inner = new NpgsqlConnection();
        string connectionString = "";

        public override string ConnectionString
        {
            get { return connectionString; }
            set { connectionString = value ?? ""; Inner.ConnectionString = ToNpgsql(connectionString); }
        }

        /// <summary>Data Source=host[,port]; Initial Catalog; User ID; Password to Npgsql's keys.</summary>
        public static string ToNpgsql(string sqlServer)
        {
            var from = new DbConnectionStringBuilder { ConnectionString = sqlServer };
            var to = new NpgsqlConnectionStringBuilder();
            foreach (string key in from.Keys)
            {
                string value = Convert.ToString(from[key]);
                switch (key.ToLowerInvariant())
                {
                    // Keys other than these, such as Integrated Security or Connect Timeout, are
                    // dropped, unlike SqlConnection, which honours them. A tcp: prefix or a
                    // \instance part in Data Source stays in the host name, where SqlConnection
                    // would read them.
                    case "data source": case "server": case "addr": case "address":
                        var parts = value.Split(',');
                        to.Host = parts[0].Trim();
                        if (parts.Length > 1) to.Port = int.Parse(parts[1].Trim());
                        break;
                    case "initial catalog": case "database": to.Database = value; break;
                    case "user id": case "uid": case "user": to.Username = value; break;
                    case "password": case "pwd": to.Password = value; break;
                }
            }
            return to.ConnectionString;
        }

        protected override DbProviderFactory DbProviderFactory { get { return StandInFactory.Instance; } }
        public override string Database { get { return Inner.Database; } }
        public override string DataSource { get { return Inner.DataSource; } }
        public override string ServerVersion { get { return Inner.ServerVersion; } }
        public override ConnectionState State { get { return Inner.State; } }
        public override void ChangeDatabase(string databaseName) { Inner.ChangeDatabase(databaseName); }
        public override void Open() { Inner.Open(); }
        public override void Close() { Inner.Close(); }
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) { return Inner.BeginTransaction(isolationLevel); }
        protected override DbCommand CreateDbCommand() { return new StandInCommand { Connection = this }; }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Inner.Dispose();
            base.Dispose(disposing);
        }
    }
}
