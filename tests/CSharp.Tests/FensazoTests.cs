using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using Xunit;

namespace CSharp.Tests
{
    /// <summary>FENSAZO's service as Service1.OnStart starts it, on a free loopback port.</summary>
    public class FensazoService : FENSAZO.Service1
    {
        public static readonly string Folder = Path.GetDirectoryName(typeof(FENSAZO.Service1).Assembly.Location);
        public readonly int Port = FreePort();

        public FensazoService()
        {
            WriteSettings(Port, "1234");
            OnStart(null);
        }

        public static int FreePort()
        {
            var listener = new TcpListener(IPAddress.Loopback, 0);
            listener.Start();
            int port = ((IPEndPoint)listener.LocalEndpoint).Port;
            listener.Stop();
            return port;
        }

        public static void WriteSettings(int port, string password) =>
            File.WriteAllText(Path.Combine(Folder, "LObjSetting.ini"), $"[OBJSET]\r\nserverport={port}\r\nobjuser=LOGO\r\nobjpassword={password}\r\nobjfirma=1\r\nobjdonem=1\r\n");

        /// <summary>The listener starts on its own thread: the first connection may wait for it.</summary>
        public static string Send(int port, string command)
        {
            for (int tries = 0; ; tries++)
            {
                try
                {
                    return SendOnce(port, command);
                }
                catch (SocketException) when (tries < 50)
                {
                    System.Threading.Thread.Sleep(100);
                }
            }
        }

        private static string SendOnce(int port, string command)
        {
            using (var client = new TcpClient("127.0.0.1", port))
            {
                byte[] data = Encoding.UTF8.GetBytes(command + "<-end->end<-end->");
                client.GetStream().Write(data, 0, data.Length);
                var reader = new StreamReader(client.GetStream());
                return reader.ReadLine();
            }
        }

        public string Send(string command) => Send(Port, command);
    }

    public class FensazoTests : IClassFixture<FensazoService>
    {
        private readonly FensazoService service;

        public FensazoTests(FensazoService service)
        {
            this.service = service;
            service.Send("OBJCONNECT");
        }

        [Fact]
        public void LoginAnswersTheClientNameForTheKeyOnly()
        {
            Assert.StartsWith("LOGINOK|127.0.0.1 - ", service.Send("LOGIN|<LOGIN_KEY>"));
            Assert.Equal("LOGINERROR|", service.Send("LOGIN|wrong"));
        }

        [Fact]
        public void SettingWriteStoresTheIniAndListensOnTheNewPort()
        {
            int port = FensazoService.FreePort();
            Assert.Equal("SETTINGWRITEOK|", service.Send($"SETTINGWRITE|{port}<set>LOGO<set>1234<set>1<set>1"));
            Assert.Contains($"serverport={port}", File.ReadAllText(Path.Combine(FensazoService.Folder, "LObjSetting.ini")));
            Assert.Equal("SERVERFIRMADONEMKONTROLOK|1<set>1<set>", FensazoService.Send(port, "SERVERFIRMADONEMKONTROL"));
        }

        [Fact]
        public void ObjConnectAndObjKontrolFollowTheLogin()
        {
            Assert.Equal("OBJCONNECTOK|", service.Send("OBJCONNECT"));
            Assert.Equal("OBJKONTROLOK|", service.Send("OBJKONTROL"));
            FensazoService.WriteSettings(service.Port, "wrong");
            try
            {
                Assert.StartsWith("OBJCONNECTERROR|obj4 Object Bağlantısı Yok", service.Send("OBJCONNECT"));
                Assert.Equal("OBJKONTROLERROR|", service.Send("OBJKONTROL"));
            }
            finally
            {
                FensazoService.WriteSettings(service.Port, "1234");
            }
        }

        [Fact]
        public void SatirFiyatAlGivesTheHeldPriceAndZeroForABadDate()
        {
            Assert.Equal("SATIRFIYATALOK|12,5", service.Send("SATIRFIYATAL|1-15.03.2026-0-8-1-1-0"));
            Assert.Equal("SATIRFIYATALOK|0", service.Send("SATIRFIYATAL|1-31.02.2026-0-8-1-1-0"));
        }

        [Fact]
        public void StokFisiIsPostedAndTakenBack()
        {
            Assert.Equal("STOKFISIOK|", service.Send("STOKFISI|<MATERIAL_SLIPS><SLIP><NUMBER>1</NUMBER></SLIP></MATERIAL_SLIPS>"));
            Assert.Equal("STOKFISIERROR|2- The root element must be MATERIAL_SLIPS, not GL_VOUCHERS.", service.Send("STOKFISI|<GL_VOUCHERS><V/></GL_VOUCHERS>"));
        }

        [Fact]
        public void StokSeriNoIsPostedOrRefused()
        {
            Assert.Equal("STOKSERINOOK|", service.Send("STOKSERINO|<SERIAL_LOT_RECORDS><R/></SERIAL_LOT_RECORDS>"));
            Assert.StartsWith("STOKSERINOERROR|3- The XML holds no record.", service.Send("STOKSERINO|<SERIAL_LOT_RECORDS/>"));
        }

        /// <summary>Posts one more record of the kind through the Logo stand-in: its reference
        /// follows the one FENSAZO posted just before.</summary>
        private static int NextReference(UnityObjects.DataObjectType kind, string root)
        {
            UnityObjects.Data data = new UnityObjects.UnityApplication().NewDataObject(kind);
            data.ImportFromXmlStr(root, $"<{root}><R/></{root}>");
            data.Post();
            return (int)data.DataFields.FieldByName("INTERNAL_REFERENCE").Value;
        }

        [Fact]
        public void StokFisGeriAlRemovesHeldSlipsAndRefusesAnUnknownOne()
        {
            service.Send("STOKFISI|<MATERIAL_SLIPS><SLIP/></MATERIAL_SLIPS>");
            int last = NextReference(UnityObjects.DataObjectType.doMaterialSlip, "MATERIAL_SLIPS");
            Assert.Equal("STOKFISGERIALOK|", service.Send($"STOKFISGERIAL|{last - 1}-{last}"));
            Assert.Equal($"STOKFISGERIALERROR|1- Record not found. - doMaterialSlip {last} does not exist.", service.Send($"STOKFISGERIAL|{last}"));
        }

        [Fact]
        public void MuhasebeFisiIsPostedAndTakenBackOnce()
        {
            Assert.Equal("MUHASEBEFISIOK|", service.Send("MUHASEBEFISI|<GL_VOUCHERS><VOUCHER/></GL_VOUCHERS>"));
            int last = NextReference(UnityObjects.DataObjectType.doGLVoucher, "GL_VOUCHERS");
            Assert.Equal("MUHASEBEFISIGERIALOK|", service.Send($"MUHASEBEFISIGERIAL|{last - 1}-{last}"));
            Assert.Equal($"MUHASEBEFISIGERIALERROR|1- Record not found. - doGLVoucher {last} does not exist.", service.Send($"MUHASEBEFISIGERIAL|{last}"));
            Assert.StartsWith("MUHASEBEFISIERROR|1- XML could not be read", service.Send("MUHASEBEFISI|<GL_VOUCHERS>"));
        }
    }
}
