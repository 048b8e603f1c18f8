/*
 * Wraps one shared MySQL connection in static state. The five-argument constructor builds the
 * connection string and replaces the static connection, and connect opens it. exec runs statements
 * and records the last inserted id, while query fills a shared DataTable that getResult hands
 * back. Every result and error lives in static fields, so a caller must read getResult, insert_id
 * or the error message right after its own call, before any other exec or query overwrites them.
 */
using System;
using System.Data;
using MySql.Data.MySqlClient;

namespace clinic
{
    class DBHelper
    {
        /// <summary>
        /// Static, so each constructor call overwrites it for every caller, whatever instance made
        /// the call.
        /// </summary>
        private static string _connectionstring = "";
        private static string _errormessage = "";
        /// <summary>
        /// Replaced by a new table on each query call; getResult returns this reference as it
        /// stands.
        /// </summary>
        private static DataTable _cussentData = null;
        private static long _insert_id = 0;
        /// <summary>
        /// Null until the five-argument constructor runs, so connect, exec and query need that
        /// constructor called first; the parameterless one leaves it unset.
        /// </summary>
        protected static MySqlConnection _connection;
        private string _server = "";
        private string _username = "";
        private string _password = "";
        private string _dbname = "";
        private string _port = "3306";

        public static MySqlConnection Connection
        {
            get
            {
                return _connection;
            }
        }
        public DBHelper()
        {

        }

        public DBHelper(string server, string username, string password, string dbname, string port = "3306")
        {
            _server = server;
            _port = port;
            _username = username;
            _password = password;
            _dbname = dbname;
            // Must run before the connection is created, because the connection reads
            // _connectionstring.
            this.BuildConnectionString();

            // cerate connections
            _connection = new MySqlConnection(_connectionstring);
        }

        public static DataTable getResult()
        {
            return _cussentData;
        }

        public static bool connect()
        {
            // Closing an already open connection first lets connect be called again, since Open on
            // an open connection throws.
            if (_connection.State == System.Data.ConnectionState.Open)
                _connection.Close();
            try
            {
                _connection.Open();
                return true;
            }
            catch (Exception ex)
            {
                _errormessage = ex.Message;
                return false;
            }
        }

        protected string GetExceptionErrorMessage()
        {
            return _errormessage;
        }

        protected string GetConnectionString()
        {
            return _connectionstring;
        }

        public static long insert_id()
        {
            return _insert_id;
        }

        public static bool exec(string CommandText)
        {
            return exec(CommandText, new MySqlParameter[0]);
        }

        public static bool exec(string CommandText, params MySqlParameter[] parameters)
        {
            MySqlCommand cmd = new MySqlCommand(CommandText, Connection);
            cmd.Parameters.AddRange(parameters);
            try
            {
                cmd.ExecuteNonQuery();
                // Read right after ExecuteNonQuery so insert_id reflects this statement. On
                // failure it is reset to 0, the same value Account.add returns when it fails.
                _insert_id = cmd.LastInsertedId;
                return true;
            }
            catch (Exception ex)
            {
                _errormessage = ex.Message ;
                _insert_id = 0;
                return false;
            }
        }

        public static bool query(string CommandText)
        {
            return query(CommandText, new MySqlParameter[0]);
        }

        public static bool query(string CommandText, params MySqlParameter[] parameters)
        {
            try
            {
                MySqlCommand cmd = new MySqlCommand(CommandText, Connection);
                cmd.Parameters.AddRange(parameters);
                // Fill opens the connection itself if it is closed and leaves an already open one
                // open.
                MySqlDataAdapter da = new MySqlDataAdapter(cmd);
                _cussentData = new DataTable();
                da.Fill(_cussentData);
                return true;
            }
            catch (Exception ex)
            {
                _errormessage = ex.Message;
                return false;
            }
        }

        private void BuildConnectionString()
        {
            // The format indexes are not in argument order: PORT takes {4}, the _port argument,
            // and PWD takes {2}, the password.
            _connectionstring = String.Format("SERVER={0};USER={1};PORT={4};PWD={2};DATABASE={3};CharSet=utf8mb4", _server, _username, _password, _dbname, _port);
            return;
        }
    }
}
