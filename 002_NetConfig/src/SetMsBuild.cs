/*
 * Stores and reads MSBuild selection settings as element text in a small XML file, and appends
 * lines to a log file; both files default to the directory of the executing assembly.
 * SetFrameworkBuild writes four values under Set/ through the nested XmlForXmlFile helper, and the
 * four Get methods read them back through GetValue. Every call creates a new XmlForXmlFile, whose
 * constructor loads or creates the document and saves it, and each Write saves again. No document
 * is kept between calls; each operation goes straight to disk.
 */
using System;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Xml;

namespace NetConfig
{
    public class SetMsBuild
    {
        /// <summary>
        /// The directory of VPath is created first because the XmlForXmlFile constructor saves the
        /// file immediately. IsCustom is stored as "True" or "False" through bool.ToString, which
        /// GetIsCustom parses back.
        /// </summary>
        public static void SetFrameworkBuild(string VPath, bool IsCustom, string VSNameOrDotNetVersion, string CustomMsBuildPath = "", string CustomMsBuildVersion = "")
        {
            string vAssemblyPath = Assembly.GetExecutingAssembly().Location;
            string currDir = Path.GetDirectoryName(vAssemblyPath);
            if (!Directory.Exists(Path.GetDirectoryName(VPath)))
                Directory.CreateDirectory(Path.GetDirectoryName(VPath));
            
            var vv = new XmlForXmlFile(VPath);
            vv.Write("Set/IsCustom", IsCustom.ToString());
            vv.Write("Set/VSNameOrDotNetVersion", VSNameOrDotNetVersion);
            vv.Write("Set/CustomMsBuildPath", CustomMsBuildPath);
            vv.Write("Set/CustomMsBuildVersion", CustomMsBuildVersion);
        }

        /// <summary>
        /// Convert.ToBoolean accepts "True" or "False" in any letter case. If the node is absent,
        /// the empty default comes back, and Convert.ToBoolean rejects it with a FormatException.
        /// </summary>
        public static bool GetIsCustom(string vFilePath = "")
        {
            return Convert.ToBoolean(GetValue("Set/IsCustom", "", vFilePath));
        }

        public static string GetVSNameOrDotNetVersion(string vFilePath = "")
        {
            return GetValue("Set/VSNameOrDotNetVersion", "", vFilePath);
        }

        public static string GetCustomMsBuildPath(string vFilePath = "")
        {
            return GetValue("Set/CustomMsBuildPath", "", vFilePath);
        }

        public static string GetCustomMsBuildVersion(string vFilePath = "")
        {
            return GetValue("Set/CustomMsBuildVersion", "", vFilePath);
        }

        /// <summary>
        /// Uses Set.xml beside the executing assembly unless vFilePath names an existing file; a
        /// vFilePath that does not exist falls back to Set.xml instead of failing. Opening through
        /// XmlForXmlFile creates a missing file with an empty root, so a read can leave a new file
        /// on disk.
        /// </summary>
        private static string GetValue(string VToke, string DefaultValue = "", string vFilePath = "")
        {
            string vAssemblyPath = Assembly.GetExecutingAssembly().Location;
            string currDir = Path.GetDirectoryName(vAssemblyPath);
            string filePath = currDir + "\\Set.xml";
            if (!string.IsNullOrWhiteSpace(vFilePath) && File.Exists(vFilePath))
                filePath = vFilePath;
            
            var vv = new XmlForXmlFile(filePath);
            return vv.Read(VToke, DefaultValue);
        }

        /// <summary>
        /// Appends one line, the local time followed by the content, to MsBuild.log beside the
        /// assembly. Every exception is caught and dropped, so logging never throws to the caller.
        /// </summary>
        public static void WriteLog(string Content)
        {
            try
            {
                string vAssemblyPath = Assembly.GetExecutingAssembly().Location;
                string currDir = Path.GetDirectoryName(vAssemblyPath);
                string logPath = currDir + "\\MsBuild.log";
                File.AppendAllText(logPath, $"{DateTime.Now.ToString()}   :{Content}\r\n");
            }
            catch (Exception ex)
            {
            }
        }

        private static void RegisterMsbuild(ref string registerPath, ref string regVersion)
        {
        }

        private void tem()
        {
            Console.WriteLine("当前运行在旧版框架中");
        }

        /// <summary>
        /// The ".NET Framework" prefix is tested first because that text also begins with ".NET",
        /// which the next test would otherwise match and report as false. Any unrecognised
        /// description is printed to the console and returns false.
        /// </summary>
        private static bool IsNetFramwork()
        {
            string frameworkDesc = RuntimeInformation.FrameworkDescription;
            if (frameworkDesc.StartsWith(".NET Framework", StringComparison.OrdinalIgnoreCase))
                return true;
            else if (frameworkDesc.StartsWith(".NET Core", StringComparison.OrdinalIgnoreCase) || 
                     frameworkDesc.StartsWith(".NET", StringComparison.OrdinalIgnoreCase))
                return false;
            else
            {
                Console.WriteLine($"未知环境: {frameworkDesc}");
                return false;
            }
        }

        /// <summary>
        /// Holds one loaded XmlDocument and its file name. Write and Read resolve every path
        /// relative to the root element.
        /// </summary>
        internal class XmlForXmlFile
        {
            private string _xmlfilename;
            private XmlDocument _xml;

            /// <summary>
            /// A blank name selects Config.xml beside the assembly. A missing file gets an XML
            /// declaration, and a document without a root element gets one named root. The document
            /// is then saved in every case that does not throw, so constructing an instance writes
            /// the file.
            /// </summary>
            public XmlForXmlFile(string xmlfilename = "")
            {
                _xmlfilename = "";
                string vAssemblyPath = Assembly.GetExecutingAssembly().Location;
                string currDir = Path.GetDirectoryName(vAssemblyPath);
                if (string.IsNullOrWhiteSpace(xmlfilename))
                    _xmlfilename = currDir + "\\Config.xml";
                else
                    _xmlfilename = xmlfilename;

                _xml = new XmlDocument();
                if (File.Exists(_xmlfilename))
                    _xml.Load(_xmlfilename);
                else
                {
                    XmlNode xnNewNode = _xml.CreateXmlDeclaration("1.0", "utf-8", null);
                    _xml.AppendChild(xnNewNode);
                }
                if (IsNothing(_xml.DocumentElement))
                {
                    XmlElement xeRoot = _xml.CreateElement("root");
                    _xml.AppendChild(xeRoot);
                }
                _xml.Save(_xmlfilename);
            }

            public void Write(string groupby, string content)
            {
                // Every error, including a failed save, is swallowed, so the caller cannot tell
                // whether the value was stored.
                try
                {
                    // Each segment is matched with GetElementsByTagName, which searches all
                    // descendants of the current element, not only its children, and takes the
                    // first match. A segment with no match is created as a new child. For example,
                    // Set/IsCustom on an empty root builds root, then Set, then IsCustom, and sets
                    // its text.
                    string[] nodes = groupby.Split('/');
                    XmlElement root = _xml.DocumentElement;
                    foreach (string na in nodes)
                    {
                        XmlNodeList t = root.GetElementsByTagName(na);
                        if (t.Count <= 0 && IsNothing(t[0]))
                        {
                            XmlElement xe1 = _xml.CreateElement(na);
                            root.AppendChild(xe1);
                            root = xe1;
                        }
                        else
                        {
                            root = (XmlElement)t[0];
                        }
                    }
                    // Setting InnerText replaces any child elements of the final node with the
                    // text.
                    root.InnerText = content;
                    _xml.Save(_xmlfilename);
                }
                catch (Exception ex)
                {
                }
            }

            public string Read(string groupby, string defaultvales = "")
            {
                try
                {
                    string xntemp = groupby;
                    // A path that does not start with "root/" is made absolute under the root
                    // element, so Set/IsCustom becomes /root/Set/IsCustom. SelectSingleNode
                    // returns only the first match.
                    if (!xntemp.StartsWith("root/"))
                        xntemp = "/root/" + xntemp;
                    XmlNode xt = _xml.SelectSingleNode(xntemp);

                    // A missing node and an XPath error both return defaultvales.
                    if (IsNothing(xt))
                        return defaultvales;
                    return xt.InnerText;
                }
                catch (Exception ex)
                {
                    return defaultvales;
                }
            }

            private bool IsNothing(XmlNode xmlNode)
            {
                if (xmlNode == null)
                    return true;
                else
                    return false;
            }
        }
    }
}
