using System;

using System.ComponentModel;
using System.Diagnostics;
using System.ServiceProcess;
using Microsoft.VisualBasic.CompilerServices;

using System.Net.Sockets;
using System.Security.Cryptography;
using Microsoft.VisualBasic;


using UnityObjects;


namespace FENSAZO
{
    [DesignerGenerated()]
    public class Service1 : ServiceBase
    {

        public Service1()
            : base()
        {
            InitializeComponent();
        }

        protected override void OnStart(string[] args)
        {
            Module1.dinlemebaslat();
            Module1.objectbaglan();
        }



        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }


        [MTAThread()]
        [DebuggerNonUserCode()]
        public static void Main()
        {
            ServiceBase[] ServicesToRun;
            ServicesToRun = new ServiceBase[] { new Service1() };
            ServiceBase.Run(ServicesToRun);
        }

        private IContainer components;
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.ServiceName = "Service1";
        }
    }
}
