// Fixes for two faults of the MySQL packages this site runs on (MySql.Data 6.9.5 and
// MySql.Data.Entity 6.9.5, the versions served with EF6 support); nothing else is changed.
// 1. Against MariaDB 10.10 and later, SHOW COLLATION lists collations whose Id is NULL, and the
//    driver's Driver.LoadCharacterSets casts every Id to int, so no connection can be opened.
//    A Harmony prefix replaces that method with one that skips such rows.
// 2. The EF provider translates string.Contains(parameter) into LIKE '%p__linq__0%', the
//    parameter's name inside a literal. A command interceptor turns it back into the parameter.
using System;
using System.Collections.Generic;
using System.Data.Common;
using System.Data.Entity.Infrastructure.Interception;
using System.Reflection;
using System.Text.RegularExpressions;
using HarmonyLib;
using MySql.Data.MySqlClient;

namespace Clinic.App_Start
{
    public static class MySqlProviderFixes
    {
        private static bool applied;

        public static void Apply()
        {
            if (applied) return;
            var driver = typeof(MySqlConnection).Assembly.GetType("MySql.Data.MySqlClient.Driver");
            var target = driver.GetMethod("LoadCharacterSets", BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public);
            new Harmony("Clinic.MySqlProviderFixes").Patch(target, new HarmonyMethod(typeof(MySqlProviderFixes), "LoadCharacterSets"));
            DbInterception.Add(new LikeParameterInterceptor());
            applied = true;
        }

        private static bool LoadCharacterSets(object __instance, MySqlConnection connection)
        {
            var charSets = new Dictionary<int, string>();
            using (var cmd = new MySqlCommand("SHOW COLLATION", connection))
            using (var reader = cmd.ExecuteReader())
            {
                while (reader.Read())
                {
                    if (reader["id"] is DBNull || reader["charset"] is DBNull) continue;
                    charSets[Convert.ToInt32(reader["id"])] = reader.GetString(reader.GetOrdinal("charset"));
                }
            }
            __instance.GetType().GetField("charSets", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(__instance, charSets);
            return false;
        }

        private class LikeParameterInterceptor : DbCommandInterceptor
        {
            private static readonly Regex Quoted = new Regex(@"'(%?)(p__linq__\d+)(%?)'");

            public override void ReaderExecuting(DbCommand command, DbCommandInterceptionContext<DbDataReader> interceptionContext)
            {
                command.CommandText = Quoted.Replace(command.CommandText, "CONCAT('$1', @$2, '$3')");
            }
        }
    }
}
