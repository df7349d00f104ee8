namespace Barcode
{
    [global::System.Diagnostics.DebuggerNonUserCode]
    [global::System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0")]
    internal class Resource_ITA
    {
        private static global::System.Resources.ResourceManager resourceMan;

        private static global::System.Globalization.CultureInfo resourceCulture;

        internal Resource_ITA()
        {
        }

        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                {
                    resourceMan = new global::System.Resources.ResourceManager("Barcode.Resource_ITA", typeof(Resource_ITA).Assembly);
                }
                return resourceMan;
            }
        }

        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture
        {
            get
            {
                return resourceCulture;
            }
            set
            {
                resourceCulture = value;
            }
        }

        internal static string String00001
        {
            get { return ResourceManager.GetString("Messaggio prodotto non Pre configurato per la stampa ITA", resourceCulture); }
        }

        internal static string String00002
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00003
        {
            get { return ResourceManager.GetString("1", resourceCulture); }
        }

        internal static string String00004
        {
            get { return ResourceManager.GetString("2", resourceCulture); }
        }

        internal static string String00005
        {
            get { return ResourceManager.GetString("3", resourceCulture); }
        }

        internal static string String00006
        {
            get { return ResourceManager.GetString("4", resourceCulture); }
        }

        internal static string String00007
        {
            get { return ResourceManager.GetString("5", resourceCulture); }
        }

        internal static string String00008
        {
            get { return ResourceManager.GetString("6", resourceCulture); }
        }

        internal static string String00009
        {
            get { return ResourceManager.GetString("7", resourceCulture); }
        }

        internal static string String00010
        {
            get { return ResourceManager.GetString("8", resourceCulture); }
        }

        internal static string String00011
        {
            get { return ResourceManager.GetString("9", resourceCulture); }
        }

        internal static string String00012
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00013
        {
            get { return ResourceManager.GetString("11", resourceCulture); }
        }

        internal static string String00014
        {
            get { return ResourceManager.GetString("Messaggio'Messaggio prodotto non Pre configurato per la stampa ITA'", resourceCulture); }
        }

        internal static string String00015
        {
            get { return ResourceManager.GetString("Messaggio''", resourceCulture); }
        }

        internal static string String00016
        {
            get { return ResourceManager.GetString("Messaggio'0'", resourceCulture); }
        }

        internal static string String00017
        {
            get { return ResourceManager.GetString("Messaggio'1'", resourceCulture); }
        }

        internal static string String00018
        {
            get { return ResourceManager.GetString("Messaggio'2'", resourceCulture); }
        }

        internal static string String00019
        {
            get { return ResourceManager.GetString("Messaggio'3'", resourceCulture); }
        }

        internal static string String00020
        {
            get { return ResourceManager.GetString("Messaggio'4'", resourceCulture); }
        }

        internal static string String00021
        {
            get { return ResourceManager.GetString("Messaggio'5'", resourceCulture); }
        }

        internal static string String00022
        {
            get { return ResourceManager.GetString("Messaggio'6'", resourceCulture); }
        }

        internal static string String00023
        {
            get { return ResourceManager.GetString("Messaggio'7'", resourceCulture); }
        }

        internal static string String00024
        {
            get { return ResourceManager.GetString("Messaggio'8'", resourceCulture); }
        }

        internal static string String00025
        {
            get { return ResourceManager.GetString("Messaggio'9'", resourceCulture); }
        }

        internal static string String00026
        {
            get { return ResourceManager.GetString("Messaggio'10'", resourceCulture); }
        }

        internal static string String00027
        {
            get { return ResourceManager.GetString("Messaggio'11'", resourceCulture); }
        }

        internal static string String00028
        {
            get { return ResourceManager.GetString("Messaggioor", resourceCulture); }
        }

        internal static string String00029
        {
            get
            {
                return ResourceManager.GetString("Messaggio'Messaggio prodotto non Pre configurato per la stampa ITA' or c." +
                        "CodOpFisc<>'11'", resourceCulture);
            }
        }

        internal static string String00030
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'11'", resourceCulture); }
        }

        internal static string String00031
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'0'", resourceCulture); }
        }

        internal static string String00032
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'1'", resourceCulture); }
        }

        internal static string String00033
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'2'", resourceCulture); }
        }

        internal static string String00034
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'3'", resourceCulture); }
        }

        internal static string String00035
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'4'", resourceCulture); }
        }

        internal static string String00036
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'5'", resourceCulture); }
        }

        internal static string String00037
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'6'", resourceCulture); }
        }

        internal static string String00038
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'7'", resourceCulture); }
        }

        internal static string String00039
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'8'", resourceCulture); }
        }

        internal static string String00040
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'9'", resourceCulture); }
        }

        internal static string String00041
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'10'", resourceCulture); }
        }

        internal static string String00042
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'11'", resourceCulture); }
        }

        internal static string String00043
        {
            get { return ResourceManager.GetString("Messaggio'", resourceCulture); }
        }

        internal static string String00044
        {
            get { return ResourceManager.GetString("Messaggio' or c.CodOpFisc<>'", resourceCulture); }
        }

        internal static string String00045
        {
            get { return ResourceManager.GetString("Messaggio and isnull(d.Qt,0)>a.Qt", resourceCulture); }
        }

        internal static string String00046
        {
            get { return ResourceManager.GetString("Messaggio and isnull(d.Qt,0)=0", resourceCulture); }
        }

        internal static string String00047
        {
            get { return ResourceManager.GetString("Messaggio and a.CodAsp='V'", resourceCulture); }
        }

        internal static string String00048
        {
            get { return ResourceManager.GetString("Messaggio and a.CodAsp='R'", resourceCulture); }
        }

        internal static string String00049
        {
            get { return ResourceManager.GetString("Messaggio and a.CodAsp='N'", resourceCulture); }
        }

        internal static string String00050
        {
            get { return ResourceManager.GetString("Messaggio and a.CodAsp='P'", resourceCulture); }
        }

        internal static string String00051
        {
            get { return ResourceManager.GetString("Messaggio inner join MovMag m on b.id_MovMag=m.Id", resourceCulture); }
        }

        internal static string String00052
        {
            get { return ResourceManager.GetString("Messaggio inner join MovEC m on b.id_MovMag=m.Id_MovPM", resourceCulture); }
        }

        internal static string String00053
        {
            get
            {
                return ResourceManager.GetString("Messaggio inner join CPVendite cp on m.Id=cp.Id_Documento and (m.CodMag1" +
                        "9='VLF' or m.CodMag19='VFE')", resourceCulture);
            }
        }

        internal static string String00054
        {
            get { return ResourceManager.GetString("Messaggio inner join MatriceSt m on c.Id_MatriceSt=m.Id", resourceCulture); }
        }

        internal static string String00055
        {
            get
            {
                return ResourceManager.GetString("Messaggio inner join Stampantiuscitamag p on a.CodPrnCl=p.CodServizioSt" +
                        "ampa", resourceCulture);
            }
        }

        internal static string String00056
        {
            get { return ResourceManager.GetString("Messaggio and p.Workstation=@WSID", resourceCulture); }
        }

        internal static string String00057
        {
            get
            {
                return ResourceManager.GetString("Messaggio inner join CPConsegna cp on m.Id=cp.Id_Documento and m.CodFCo" +
                        "de='03' and m.CodMag29='OLE'", resourceCulture);
            }
        }

        internal static string String00058
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00059
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00060
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00061
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00062
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00063
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00064
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00065
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00066
        {
            get { return ResourceManager.GetString("00", resourceCulture); }
        }

        internal static string String00067
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00068
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00069
        {
            get { return ResourceManager.GetString("00", resourceCulture); }
        }

        internal static string String00070
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00071
        {
            get { return ResourceManager.GetString("20", resourceCulture); }
        }

        internal static string String00072
        {
            get { return ResourceManager.GetString("00", resourceCulture); }
        }

        internal static string String00073
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00074
        {
            get { return ResourceManager.GetString("20", resourceCulture); }
        }

        internal static string String00075
        {
            get { return ResourceManager.GetString("00", resourceCulture); }
        }

        internal static string String00076
        {
            get { return ResourceManager.GetString("00", resourceCulture); }
        }

        internal static string String00077
        {
            get { return ResourceManager.GetString("00", resourceCulture); }
        }

        internal static string String00078
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00079
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00080
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00081
        {
            get { return ResourceManager.GetString("1", resourceCulture); }
        }

        internal static string String00082
        {
            get { return ResourceManager.GetString("30", resourceCulture); }
        }

        internal static string String00083
        {
            get { return ResourceManager.GetString("4", resourceCulture); }
        }

        internal static string String00084
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00085
        {
            get { return ResourceManager.GetString("20", resourceCulture); }
        }

        internal static string String00086
        {
            get { return ResourceManager.GetString("6", resourceCulture); }
        }

        internal static string String00087
        {
            get { return ResourceManager.GetString("7", resourceCulture); }
        }

        internal static string String00088
        {
            get { return ResourceManager.GetString("8", resourceCulture); }
        }

        internal static string String00089
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00090
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00091
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00092
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00093
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00094
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00095
        {
            get { return ResourceManager.GetString("0", resourceCulture); }
        }

        internal static string String00096
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00097
        {
            get { return ResourceManager.GetString("20", resourceCulture); }
        }

        internal static string String00098
        {
            get { return ResourceManager.GetString("30", resourceCulture); }
        }

        internal static string String00099
        {
            get { return ResourceManager.GetString("00", resourceCulture); }
        }

        internal static string String00100
        {
            get { return ResourceManager.GetString("10", resourceCulture); }
        }

        internal static string String00101
        {
            get { return ResourceManager.GetString("20", resourceCulture); }
        }

        internal static string String00102
        {
            get { return ResourceManager.GetString("and c.CodOpFisc<>'", resourceCulture); }
        }

        internal static string String00103
        {
            get { return ResourceManager.GetString("1.0.0.22", resourceCulture); }
        }
    }
}
