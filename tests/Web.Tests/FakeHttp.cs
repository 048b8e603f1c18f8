/*
 * Gives controllers a fake HttpContextBase through Use. Every call builds a new context, so each
 * controller starts with an empty session of its own. Request fields come from a dictionary, and
 * at most one upload is offered, named as given. Server.MapPath sends paths under Root in the temp
 * folder, and Root/Files is created up front so uploads can be saved there.
 */
using System.Collections.Generic;
using System.IO;
using System.Web;
using System.Web.Mvc;
using System.Web.Routing;

namespace Web.Tests
{
    // The parts of an HTTP request the controllers read: session, request fields, uploads, MapPath.
    class FakeHttp : HttpContextBase
    {
        public static readonly string Root = Path.Combine(Path.GetTempPath(), "clinic-web-tests");
        readonly Bag session = new Bag();
        readonly Req request;

        public FakeHttp(Dictionary<string, string> fields, string upload)
        {
            Directory.CreateDirectory(Path.Combine(Root, "Files"));
            request = new Req { Fields = fields, Upload = upload };
        }

        /// <summary>
        /// With no fields an empty dictionary is used, so the request indexer gives null for any
        /// key instead of throwing.
        /// </summary>
        public static T Use<T>(T c, Dictionary<string, string> fields = null, string upload = null) where T : Controller
        {
            c.ControllerContext = new ControllerContext(new FakeHttp(fields ?? new Dictionary<string, string>(), upload), new RouteData(), c);
            return c;
        }

        public override HttpSessionStateBase Session { get { return session; } }
        public override HttpRequestBase Request { get { return request; } }
        /// <summary>
        /// Srv keeps no state, so a new one on each access behaves the same.
        /// </summary>
        public override HttpServerUtilityBase Server { get { return new Srv(); } }

        class Bag : HttpSessionStateBase
        {
            readonly Dictionary<string, object> values = new Dictionary<string, object>();
            public override object this[string name]
            {
                // A key never set gives null.
                get { object v; return values.TryGetValue(name, out v) ? v : null; }
                set { values[name] = value; }
            }
        }

        class Req : HttpRequestBase
        {
            public Dictionary<string, string> Fields;
            public string Upload;
            public override string this[string key] { get { string v; return Fields.TryGetValue(key, out v) ? v : null; } }
            public override HttpFileCollectionBase Files { get { return new FileList(Upload); } }
        }

        class FileList : HttpFileCollectionBase
        {
            readonly string name;
            public FileList(string name) { this.name = name; }
            /// <summary>
            /// There is no upload when name is null, else exactly one. The indexer ignores index
            /// and returns that same upload for any value.
            /// </summary>
            public override int Count { get { return name == null ? 0 : 1; } }
            public override HttpPostedFileBase this[int index] { get { return new Upload(name); } }
        }

        class Upload : HttpPostedFileBase
        {
            readonly string name;
            public Upload(string name) { this.name = name; }
            public override string FileName { get { return name; } }
            /// <summary>
            /// Whatever the upload's name, the saved file always holds the text "image".
            /// </summary>
            public override void SaveAs(string filename) { File.WriteAllText(filename, "image"); }
        }

        class Srv : HttpServerUtilityBase
        {
            /// <summary>
            /// Drops the first two characters, taken to be "~/". For example "~/Files/a.png"
            /// becomes Root joined with "Files/a.png".
            /// </summary>
            public override string MapPath(string path) { return Path.Combine(Root, path.Substring(2)); }
        }
    }
}
