namespace FENSAZO
{
    using System.Text;
    using System;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System.Runtime.InteropServices;
    using Strings = Microsoft.VisualBasic.Strings;
    using System.Linq;

    internal static class Module1
    {
        public static UnityObjects.UnityApplication LogoApplication;

        public static string serverport;
        public static string objuser;
        public static string objpassword;
        public static string objfirma;
        public static string objdonem;
        public static string ObjectMessage;
        public static bool objbaglanti = false;
        private static readonly object logLock = new object();

        [DllImport("kernel32", EntryPoint = "WritePrivateProfileStringA", CharSet = CharSet.Ansi, ExactSpelling = true, SetLastError = true)]
        public static extern int WritePrivateProfileString([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpApplicationname, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpKeyname, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpString, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);
        [DllImport("kernel32", CharSet = CharSet.Auto, SetLastError = true)]
        public static extern int GetPrivateProfileString([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpAppName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpKeyName, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpDefault, StringBuilder lpReturnedString, int nSize, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpFileName);

        public static object ReadINI(string iSection, string iKeyName, string iFileName)
        {
            try
            {
                StringBuilder temp = new StringBuilder(1024);
                string sDef = "";
                GetPrivateProfileString(ref iSection, ref iKeyName, ref sDef, temp, temp.Capacity, ref iFileName);
                return temp.ToString();
            }
            catch (Exception ex)
            {
                erroryaz("1-" + Information.Err().Description);
                return null;
            }
        }

        public static void WriteINI(string iSection, string iKeyName, string iNewString, string iFileName)
        {
            try
            {
                WritePrivateProfileString(ref iSection, ref iKeyName, ref iNewString, ref iFileName);
            }
            catch (Exception ex)
            {
                erroryaz("2-" + Information.Err().Description);
            }
        }

        public static void dinlemebaslat()
        {
            try
            {
                settingread();

                var thread = new System.Threading.Thread(listen);
                thread.IsBackground = true;
                thread.Start();
            }
            catch (Exception ex)
            {
                erroryaz("5-" + Information.Err().Description);
            }
        }

        public static void listen()
        {
            erroryaz("dinlemebaslat Başladı");
            try
            {
                System.Net.Sockets.TcpListener listener = new System.Net.Sockets.TcpListener(System.Net.IPAddress.Any, Conversions.ToInteger(serverport));
                listener.Start();
                while (true)
                {
                    ConnectedClient client = new ConnectedClient(listener.AcceptTcpClient());
                }
            }
            catch (Exception ex)
            {
                erroryaz("6-" + Information.Err().Description);
            }
        }

        public static void settingread()
        {
            try
            {
                serverport = Conversions.ToString(ReadINI("OBJSET", "serverport", ApplicationPath() + "\\LObjSetting.ini"));
                objuser = Conversions.ToString(ReadINI("OBJSET", "objuser", ApplicationPath() + "\\LObjSetting.ini"));
                objpassword = Conversions.ToString(ReadINI("OBJSET", "objpassword", ApplicationPath() + "\\LObjSetting.ini"));
                objfirma = Conversions.ToString(ReadINI("OBJSET", "objfirma", ApplicationPath() + "\\LObjSetting.ini"));
                objdonem = Conversions.ToString(ReadINI("OBJSET", "objdonem", ApplicationPath() + "\\LObjSetting.ini"));
            }
            catch (Exception ex)
            {
                erroryaz("3-" + Information.Err().Description);
            }

        }

        public static bool settingwrite(string serverport, string objuser, string objpassword, string objfirma, string objdonem)
        {
            try
            {
                WriteINI("OBJSET", "serverport", serverport, ApplicationPath() + "\\LObjSetting.ini");
                WriteINI("OBJSET", "objuser", objuser, ApplicationPath() + "\\LObjSetting.ini");
                WriteINI("OBJSET", "objpassword", objpassword, ApplicationPath() + "\\LObjSetting.ini");
                WriteINI("OBJSET", "objfirma", objfirma, ApplicationPath() + "\\LObjSetting.ini");
                WriteINI("OBJSET", "objdonem", objdonem, ApplicationPath() + "\\LObjSetting.ini");
                dinlemebaslat();

                return true;
            }
            catch (Exception ex)
            {
                erroryaz("4-" + Information.Err().Description);
                return false;
            }
        }

        public static bool objectbaglan()
        {
            settingread();
            try
            {
                LogoApplication.CompanyLogout();
                LogoApplication.UserLogout();
                LogoApplication.Disconnect();
            }
            catch (Exception ex)
            {
                erroryaz("obj1 " + Information.Err().Description);
            }
            try
            {
                LogoApplication = new UnityObjects.UnityApplication();
            }
            catch (Exception ex)
            {
                erroryaz("obj1-1 " + Information.Err().Description);
            }


            try
            {
                if (LogoApplication.Login(objuser, objpassword, Conversions.ToInteger(objfirma), Conversions.ToInteger(objdonem)) == true)
                {
                    ObjectMessage = "obj2 Object Bağlantısı Tamam";
                    erroryaz("Logo Object bağlantısı başarı ile yapıldı.");
                    return true;
                }
                else
                {
                    ObjectMessage = "obj4 Object Bağlantısı Yok" + "\r\n" + LogoApplication.GetLastErrorString();
                    erroryaz("obj5 Object Bağlantısı Yok" + "\r\n" + LogoApplication.GetLastErrorString());
                    return false;
                }
            }
            catch (Exception ex)
            {
                ObjectMessage = "obj6 Object Bağlantısı Yok" + "\r\n" + Information.Err().Description;
                erroryaz("obj7 Object Bağlantısı Yok" + "\r\n" + Information.Err().Description);
                return false;
            }
        }


        public static string ApplicationPath()
        {
            return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location);
        }

        public static void erroryaz(string errortex)
        {
            string logPath = System.IO.Path.Combine(ApplicationPath(), "ServerError.txt");
            string tarih = DateTime.Now.ToString("yyyy.MM.dd HH:mm:ss");
            lock (logLock)
                System.IO.File.AppendAllText(logPath, string.Format("[{0}]: {1}{2}", tarih, errortex, "\r\n"));
        }



    }
}
