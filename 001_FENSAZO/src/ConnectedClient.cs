using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Text;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using UnityObjects;

namespace FENSAZO
{
    public class ConnectedClient : IDisposable
    {
        private bool disposed;
        private SafeHandle handle;
        private string recdata;
        private TcpClient cli;
        private string uniqueid;
        private bool _sonOkunanVeriBosMu;
        private int _bosVeriSayaci;

        public object ClientName
        {
            get { return uniqueid; }
            set { uniqueid = Conversions.ToString(value); }
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (disposed)
            {
                return;
            }

            if (disposing)
            {
                handle.Dispose();
            }

            cli.Close();
            disposed = true;
        }

        public ConnectedClient(TcpClient client)
        {
            disposed = false;
            handle = new Microsoft.Win32.SafeHandles.SafeFileHandle(IntPtr.Zero, true);
            recdata = "";
            cli = new TcpClient();
            _sonOkunanVeriBosMu = false;
            _bosVeriSayaci = 0;
            Random random = new Random();
            string randomSuffix = string.Empty;
            int i = 0;
            do
            {
                randomSuffix += Conversions.ToString(Strings.Chr(random.Next(65, 89)));
                i = checked(i + 1);
            } while (i <= 7);

            ClientName = client.Client.RemoteEndPoint.ToString().Remove(client.Client.RemoteEndPoint.ToString().LastIndexOf(":")) + " - " + randomSuffix;
            cli = client;
            byte[] buffer = new byte[4097];
            cli.ReceiveBufferSize = 4096;
            cli.SendBufferSize = 4096;
            cli.GetStream().BeginRead(buffer, 0, buffer.Length, OnReadCompleted, buffer);
        }

        public void senddata(string message)
        {
            try
            {
                StreamWriter streamWriter = new StreamWriter(cli.GetStream());
                streamWriter.WriteLine(message);
                streamWriter.WriteLine("<-end->end<-end->");
                streamWriter.Flush();
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("7-" + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void OnReadCompleted(IAsyncResult ar)
        {
            string endMarker = "";
            try
            {
                var buffer = (byte[])ar.AsyncState;
                var recsize = cli.GetStream().EndRead(ar);

                if (recsize == 0 && _sonOkunanVeriBosMu) // Server "0" bytes gönderip duruyor, okuyunca boş veri geliyor.
                {
                    if (++_bosVeriSayaci > 100)
                    {
                        Module1.erroryaz(string.Format("{0} adet boş veri okunduğu için istemci bağlantısı kapatıldı. IP: {1}", _bosVeriSayaci, cli.Client.RemoteEndPoint));
                        Dispose();
                    }
                }
                else if (recsize == 0)
                    _sonOkunanVeriBosMu = true;
                else
                {
                    _sonOkunanVeriBosMu = false;
                    _bosVeriSayaci = 0;
                }

                recdata += Encoding.UTF8.GetString(buffer, 0, recsize);
                try
                {
                    endMarker = Strings.Split(recdata, "<-end->")[1];
                }
                catch (Exception projectError)
                {
                    ProjectData.SetProjectError(projectError);
                    ProjectData.ClearProjectError();
                }

                if (Operators.CompareString(endMarker, "end", false) == 0)
                {
                    string gelendata = Strings.Split(recdata, "<-end->")[0];
                    getdata(gelendata);
                    recdata = "";
                }

                cli.GetStream().BeginRead(buffer, 0, buffer.Length, OnReadCompleted, buffer);
            }
            catch (Exception projectError2)
            {
                ProjectData.SetProjectError(projectError2);
                Dispose();
                ProjectData.ClearProjectError();
            }
        }

        public void getdata(string gelendata)
        {
            try
            {
                string komut = Strings.Split(gelendata, "|")[0];
                switch (komut)
                {
                    case "LOGIN":
                        {
                            string sifre = Strings.Split(gelendata, "|")[1];
                            if (sifre == "<LOGIN_KEY>")
                            {
                                senddata("LOGINOK|" + ClientName.ToString());
                                return;
                            }

                            senddata("LOGINERROR|");
                            return;
                        }
                    case "SETTINGWRITE":
                        settingyaz(Strings.Split(gelendata, "|")[1]);
                        return;
                    case "OBJCONNECT":
                        lobjectbaglan();
                        return;
                    case "OBJKONTROL":
                        lobjectkontrol();
                        return;
                    case "SERVERFIRMADONEMKONTROL":
                        firmakontrol();
                        return;
                    case "SATIRFIYATAL":
                        satirfiyatal(Strings.Split(gelendata, "|")[1]);
                        return;
                    case "STOKFISI":
                        stokfisiisle(Strings.Split(gelendata, "|")[1]);
                        return;
                    case "STOKSERINO":
                        stokserinoisle(Strings.Split(gelendata, "|")[1]);
                        return;
                    case "STOKFISGERIAL":
                        stokfisgerial(Strings.Split(gelendata, "|")[1]);
                        return;
                    case "MUHASEBEFISI":
                        muhasebefisiisle(Strings.Split(gelendata, "|")[1]);
                        return;
                    case "MUHASEBEFISIGERIAL":
                        muhasebefisgerial(Strings.Split(gelendata, "|")[1]);
                        return;
                }
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("9-" + Information.Err().Description);
                cli.Close();
                ProjectData.ClearProjectError();
            }
        }

        public void settingyaz(string data)
        {
            try
            {
                string yer = Strings.Split(data, "<set>")[0];
                string kullanici = Strings.Split(data, "<set>")[1];
                string sifre = Strings.Split(data, "<set>")[2];
                string firma = Strings.Split(data, "<set>")[3];
                string donem = Strings.Split(data, "<set>")[4];
                if (Module1.settingwrite(yer, kullanici, sifre, firma, donem))
                {
                    senddata("SETTINGWRITEOK|");
                }
                else
                {
                    senddata("SETTINGWRITEERROR|");
                }
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("10-" + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void lobjectbaglan()
        {
            try
            {
                if (Module1.objectbaglan())
                {
                    senddata("OBJCONNECTOK|");
                }
                else
                {
                    senddata("OBJCONNECTERROR|" + Module1.ObjectMessage);
                }
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("11-" + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void lobjectkontrol()
        {
            try
            {
                if (Module1.LogoApplication.Connected)
                {
                    senddata("OBJKONTROLOK|");
                }
                else
                {
                    senddata("OBJKONTROLERROR|");
                }
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("12-" + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void firmakontrol()
        {
            try
            {
                senddata("SERVERFIRMADONEMKONTROLOK|" + Module1.objfirma + "<set>" + Module1.objdonem + "<set>");
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                senddata("SERVERFIRMADONEMKONTROLERROR|");
                Module1.erroryaz("12-" + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void satirfiyatal(string data)
        {
            long packedDate = 0L;
            long packedTime = 389757696L;
            List<string> fields = data.Split('-').ToList();
            try
            {
                DateTime dateTime = Conversions.ToDate(fields[1]);
                object packed = packedDate;
                Module1.LogoApplication.PackDate(dateTime.Day, dateTime.Month, dateTime.Year, ref packed);
                packedDate = Conversions.ToLong(packed);
                packed = packedTime;
                Module1.LogoApplication.PackTime(23, 59, 59, ref packed);
                packedTime = Conversions.ToLong(packed);
                bool priceFlag;
                string price = Conversions.ToString(Module1.LogoApplication.GetStockPrice(Conversions.ToInteger(fields[0]), 0, checked((int)packedDate), checked((int)packedTime), Conversions.ToInteger(fields[2]), Conversions.ToInteger(fields[3]), Conversions.ToDouble(fields[4]),
                    Conversions.ToInteger(fields[5]), Conversions.ToShort(fields[6]), "", "", out priceFlag));
                senddata("SATIRFIYATALOK|" + price);
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                senddata("SATIRFIYATALOK|0");
                ProjectData.ClearProjectError();
            }
        }

        public void stokfisiisle(string data)
        {
            Module1.erroryaz("stokfisi isleniyor.");
            object dataObject = null;
            try
            {
                dataObject = Module1.LogoApplication.NewDataObject(DataObjectType.doMaterialSlip);
                NewLateBinding.LateCall(dataObject, null, "ImportFromXmlStr", new object[]
                {
                    "MATERIAL_SLIPS",
                    Strings.Trim(data)
                }, null, null, null, true);
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("StokWrite1- " + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
            try
            {
                bool posted = Conversions.ToBoolean(NewLateBinding.LateGet(dataObject, null, "Post", new object[0], null, null, null));
                string errorText = "";
                if (!posted)
                {
                    if (Operators.ConditionalCompareObjectNotEqual(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "0", false))
                    {
                        errorText = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "- "), NewLateBinding.LateGet(dataObject, null, "ErrorDesc", new object[0], null, null, null)), "- "), NewLateBinding.LateGet(dataObject, null, "DBErrorDesc", new object[0], null, null, null)), "\r\n"));
                        Module1.erroryaz(Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject("stokfis1- ", NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null)), "- "), NewLateBinding.LateGet(dataObject, null, "ErrorDesc", new object[0], null, null, null)), "- "), NewLateBinding.LateGet(dataObject, null, "DBErrorDesc", new object[0], null, null, null)), "\r\n")));
                    }
                    else if (Operators.ConditionalCompareObjectGreater(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null), 0, false))
                    {
                        int errorCount = Conversions.ToInteger(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null));
                        for (int i = 1; i <= errorCount; i = checked(i + 1))
                        {
                            errorText = Conversions.ToString(Operators.ConcatenateObject(errorText, Operators.ConcatenateObject(checked(Operators.ConcatenateObject(NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                                {
                                    i - 1
                                }, null, null, null), null, "ID", new object[0], null, null, null).ToString() + "- ", NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                            {
                                i - 1
                            }, null, null, null), null, "Error", new object[0], null, null, null))), "\r\n")));
                            Module1.erroryaz(Conversions.ToString(Operators.ConcatenateObject(checked(Operators.ConcatenateObject("stokfis1- " + NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                            {
                                i - 1
                            }, null, null, null), null, "ID", new object[0], null, null, null).ToString() + "- ", NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                            {
                                i - 1
                            }, null, null, null), null, "Error", new object[0], null, null, null))), "\r\n")));
                        }
                    }
                    senddata("STOKFISIERROR|" + errorText);
                    return;
                }
                if (posted)
                {
                    senddata("STOKFISIOK|");
                    return;
                }
                senddata("STOKFISIERROR|" + errorText);
            }
            catch (Exception projectError2)
            {
                ProjectData.SetProjectError(projectError2);
                Module1.erroryaz("StokWrite2- " + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void stokserinoisle(string data)
        {
            object dataObject = null;
            try
            {
                dataObject = Module1.LogoApplication.NewDataObject(DataObjectType.doSerialLot);
                NewLateBinding.LateCall(dataObject, null, "ImportFromXmlStr", new object[]
                {
                    "SERIAL_LOT_RECORDS",
                    Strings.Trim(data)
                }, null, null, null, true);
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("StokSerino1- " + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
            try
            {
                bool posted = Conversions.ToBoolean(NewLateBinding.LateGet(dataObject, null, "Post", new object[0], null, null, null));
                string errorText = "";
                if (!posted)
                {
                    if (Operators.ConditionalCompareObjectNotEqual(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "0", false))
                    {
                        if (Operators.ConditionalCompareObjectNotEqual(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "8", false))
                        {
                            errorText = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "- "), NewLateBinding.LateGet(dataObject, null, "ErrorDesc", new object[0], null, null, null)), "- "), NewLateBinding.LateGet(dataObject, null, "DBErrorDesc", new object[0], null, null, null)), "\r\n"));
                        }
                    }
                    else if (Operators.ConditionalCompareObjectGreater(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null), 0, false))
                    {
                        int errorCount = Conversions.ToInteger(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null));
                        for (int i = 1; i <= errorCount; i = checked(i + 1))
                        {
                            errorText = Conversions.ToString(Operators.ConcatenateObject(errorText, Operators.ConcatenateObject(checked(Operators.ConcatenateObject(NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                            {
                                i - 1
                            }, null, null, null), null, "ID", new object[0], null, null, null).ToString() + "- ", NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                        {
                            i - 1
                        }, null, null, null), null, "Error", new object[0], null, null, null))), "\r\n")));
                        }
                    }

                    if (Operators.CompareString(errorText, "", false) == 0)
                    {
                        senddata("STOKSERINOOK|");
                    }
                    else
                    {
                        senddata("STOKSERINOERROR|" + errorText);
                    }
                }
                else
                {
                    senddata("STOKSERINOOK|");
                }
            }
            catch (Exception projectError2)
            {
                ProjectData.SetProjectError(projectError2);
                Module1.erroryaz("StokSerino3" + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void stokfisgerial(string data)
        {
            object dataObject = null;
            List<string> references = data.Split('-').ToList();
            bool deleted;
            string errorText = "";
            try
            {
                dataObject = Module1.LogoApplication.NewDataObject(DataObjectType.doMaterialSlip);
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("STKBACK1- " + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
            try
            {
                int lastIndex = checked(references.Count - 1);
                for (int i = 0; i <= lastIndex; i = checked(i + 1))
                {
                    object[] deleteArgs = new object[]
                    {
                        references[i]
                    };
                    bool[] copyBack = new bool[]
                    {
                        true
                    };
                    object deleteResult = NewLateBinding.LateGet(dataObject, null, "Delete", deleteArgs, null, null, copyBack);
                    if (copyBack[0])
                    {
                        references[i] = (string)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(deleteArgs[0]), typeof(string));
                    }
                    deleted = Conversions.ToBoolean(deleteResult);
                }
                if (Operators.ConditionalCompareObjectNotEqual(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "0", false))
                {
                    errorText = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "- "), NewLateBinding.LateGet(dataObject, null, "ErrorDesc", new object[0], null, null, null)), "- "), NewLateBinding.LateGet(dataObject, null, "DBErrorDesc", new object[0], null, null, null)), "\r\n"));
                }
                else if (Operators.ConditionalCompareObjectGreater(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null), 0, false))
                {
                    int errorCount = Conversions.ToInteger(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null));
                    for (int j = 1; j <= errorCount; j = checked(j + 1))
                    {
                        errorText = Conversions.ToString(Operators.ConcatenateObject(errorText, Operators.ConcatenateObject(checked(Operators.ConcatenateObject(NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                        {
                            j - 1
                        }, null, null, null), null, "ID", new object[0], null, null, null).ToString() + "- ", NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                    {
                        j - 1
                    }, null, null, null), null, "Error", new object[0], null, null, null))), "\r\n")));
                    }
                }
                if (Operators.CompareString(errorText, "", false) == 0)
                {
                    senddata("STOKFISGERIALOK|");
                }
                else
                {
                    senddata("STOKFISGERIALERROR|" + errorText);
                }
            }
            catch (Exception projectError2)
            {
                ProjectData.SetProjectError(projectError2);
                Module1.erroryaz("STKBACK2-" + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void muhasebefisiisle(string data)
        {
            object dataObject = null;
            try
            {
                dataObject = Module1.LogoApplication.NewDataObject(DataObjectType.doGLVoucher);
                NewLateBinding.LateCall(dataObject, null, "ImportFromXmlStr", new object[]
                {
                    "GL_VOUCHERS",
                    Strings.Trim(data)
                }, null, null, null, true);
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("STKMUH1- " + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
            try
            {
                bool posted = Conversions.ToBoolean(NewLateBinding.LateGet(dataObject, null, "Post", new object[0], null, null, null));
                string errorText = "";
                if (!posted)
                {
                    if (Operators.ConditionalCompareObjectNotEqual(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "0", false))
                    {
                        errorText = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "- "), NewLateBinding.LateGet(dataObject, null, "ErrorDesc", new object[0], null, null, null)), "- "), NewLateBinding.LateGet(dataObject, null, "DBErrorDesc", new object[0], null, null, null)), "\r\n"));
                    }
                    else if (Operators.ConditionalCompareObjectGreater(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null), 0, false))
                    {
                        int errorCount = Conversions.ToInteger(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null));
                        for (int i = 1; i <= errorCount; i = checked(i + 1))
                        {
                            errorText = Conversions.ToString(Operators.ConcatenateObject(errorText, Operators.ConcatenateObject(checked(Operators.ConcatenateObject(NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                            {
                                i - 1
                            }, null, null, null), null, "ID", new object[0], null, null, null).ToString() + "- ", NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                        {
                            i - 1
                        }, null, null, null), null, "Error", new object[0], null, null, null))), "\r\n")));
                        }
                    }
                    senddata("MUHASEBEFISIERROR|" + errorText);
                    return;
                }
                if (posted)
                {
                    senddata("MUHASEBEFISIOK|");
                    return;
                }
                senddata("MUHASEBEFISIERROR|" + errorText);
            }
            catch (Exception projectError2)
            {
                ProjectData.SetProjectError(projectError2);
                Module1.erroryaz("STKMUH2- " + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }

        public void muhasebefisgerial(string data)
        {
            object dataObject = null;
            List<string> references = data.Split('-').ToList();
            bool deleted;
            string errorText = "";
            try
            {
                dataObject = Module1.LogoApplication.NewDataObject(DataObjectType.doGLVoucher);
            }
            catch (Exception projectError)
            {
                ProjectData.SetProjectError(projectError);
                Module1.erroryaz("MUHBACK1- " + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
            try
            {
                int lastIndex = checked(references.Count - 1);
                for (int i = 0; i <= lastIndex; i = checked(i + 1))
                {
                    object[] deleteArgs = new object[]
                    {
                        references[i]
                    };
                    bool[] copyBack = new bool[]
                    {
                        true
                    };
                    object deleteResult = NewLateBinding.LateGet(dataObject, null, "Delete", deleteArgs, null, null, copyBack);
                    if (copyBack[0])
                    {
                        references[i] = (string)Conversions.ChangeType(RuntimeHelpers.GetObjectValue(deleteArgs[0]), typeof(string));
                    }
                    deleted = Conversions.ToBoolean(deleteResult);
                }
                if (Operators.ConditionalCompareObjectNotEqual(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "0", false))
                {
                    errorText = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(NewLateBinding.LateGet(dataObject, null, "ErrorCode", new object[0], null, null, null), "- "), NewLateBinding.LateGet(dataObject, null, "ErrorDesc", new object[0], null, null, null)), "- "), NewLateBinding.LateGet(dataObject, null, "DBErrorDesc", new object[0], null, null, null)), "\r\n"));
                }
                else if (Operators.ConditionalCompareObjectGreater(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null), 0, false))
                {
                    int errorCount = Conversions.ToInteger(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Count", new object[0], null, null, null));
                    for (int j = 1; j <= errorCount; j = checked(j + 1))
                    {
                        errorText = Conversions.ToString(Operators.ConcatenateObject(errorText, Operators.ConcatenateObject(checked(Operators.ConcatenateObject(NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                        {
                            j - 1
                        }, null, null, null), null, "ID", new object[0], null, null, null).ToString() + "- ", NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(dataObject, null, "ValidateErrors", new object[0], null, null, null), null, "Item", new object[]
                    {
                        j - 1
                    }, null, null, null), null, "Error", new object[0], null, null, null))), "\r\n")));
                    }
                }
                if (Operators.CompareString(errorText, "", false) == 0)
                {
                    senddata("MUHASEBEFISIGERIALOK|");
                }
                else
                {
                    senddata("MUHASEBEFISIGERIALERROR|" + errorText);
                }
            }
            catch (Exception projectError2)
            {
                ProjectData.SetProjectError(projectError2);
                Module1.erroryaz("MUHBACK2- " + Information.Err().Description);
                ProjectData.ClearProjectError();
            }
        }
    }
}
