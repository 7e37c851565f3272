namespace FENSAZO
{
    using Microsoft.VisualBasic.CompilerServices;


    public partial class ProjectInstaller
    {



        public ProjectInstaller()
                : base()
        {
            InitializeComponent();
        }
    }
}
