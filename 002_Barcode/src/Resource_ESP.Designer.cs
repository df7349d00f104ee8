using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Globalization;
using System.Resources;
using LOES243EbYKmKmg9PG;

namespace Barcode
{
    [DebuggerNonUserCode]
    [GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0")]
    internal class Resource_ESP
    {
        private static ResourceManager resourceMan;

        private static CultureInfo resourceCulture;

        internal Resource_ESP()
        {
            GnrIWmdSCJyrvlrpKd.taO9Tswzqwfcx();
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        internal static ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                {
                    resourceMan = new ResourceManager("Barcode.Resource_ESP", typeof(Resource_ESP).Assembly);
                }
                return resourceMan;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        internal static CultureInfo Culture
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
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10920), resourceCulture);
            }
        }

        internal static string String00002
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3582), resourceCulture);
            }
        }

        internal static string String00003
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3608), resourceCulture);
            }
        }

        internal static string String00004
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3634), resourceCulture);
            }
        }

        internal static string String00005
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3660), resourceCulture);
            }
        }

        internal static string String00006
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3686), resourceCulture);
            }
        }

        internal static string String00007
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3712), resourceCulture);
            }
        }

        internal static string String00008
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3738), resourceCulture);
            }
        }

        internal static string String00009
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3764), resourceCulture);
            }
        }

        internal static string String00010
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3790), resourceCulture);
            }
        }

        internal static string String00011
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3816), resourceCulture);
            }
        }

        internal static string String00012
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3842), resourceCulture);
            }
        }

        internal static string String00013
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3868), resourceCulture);
            }
        }

        internal static string String00014
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10946), resourceCulture);
            }
        }

        internal static string String00015
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10972), resourceCulture);
            }
        }

        internal static string String00016
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(10998), resourceCulture);
            }
        }

        internal static string String00017
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11024), resourceCulture);
            }
        }

        internal static string String00018
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11050), resourceCulture);
            }
        }

        internal static string String00019
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11076), resourceCulture);
            }
        }

        internal static string String00020
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11102), resourceCulture);
            }
        }

        internal static string String00021
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11128), resourceCulture);
            }
        }

        internal static string String00022
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11154), resourceCulture);
            }
        }

        internal static string String00023
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11180), resourceCulture);
            }
        }

        internal static string String00024
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11206), resourceCulture);
            }
        }

        internal static string String00025
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11232), resourceCulture);
            }
        }

        internal static string String00026
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11258), resourceCulture);
            }
        }

        internal static string String00027
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11284), resourceCulture);
            }
        }

        internal static string String00028
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11310), resourceCulture);
            }
        }

        internal static string String00029
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11336), resourceCulture);
            }
        }

        internal static string String00030
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11362), resourceCulture);
            }
        }

        internal static string String00031
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11388), resourceCulture);
            }
        }

        internal static string String00032
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11414), resourceCulture);
            }
        }

        internal static string String00033
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11440), resourceCulture);
            }
        }

        internal static string String00034
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11466), resourceCulture);
            }
        }

        internal static string String00035
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11492), resourceCulture);
            }
        }

        internal static string String00036
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11518), resourceCulture);
            }
        }

        internal static string String00037
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11544), resourceCulture);
            }
        }

        internal static string String00038
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11570), resourceCulture);
            }
        }

        internal static string String00039
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11596), resourceCulture);
            }
        }

        internal static string String00040
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11622), resourceCulture);
            }
        }

        internal static string String00041
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11648), resourceCulture);
            }
        }

        internal static string String00042
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11674), resourceCulture);
            }
        }

        internal static string String00043
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11700), resourceCulture);
            }
        }

        internal static string String00044
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11726), resourceCulture);
            }
        }

        internal static string String00045
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4974), resourceCulture);
            }
        }

        internal static string String00046
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4922), resourceCulture);
            }
        }

        internal static string String00047
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3920), resourceCulture);
            }
        }

        internal static string String00048
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3946), resourceCulture);
            }
        }

        internal static string String00049
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3972), resourceCulture);
            }
        }

        internal static string String00050
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3998), resourceCulture);
            }
        }

        internal static string String00051
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4354), resourceCulture);
            }
        }

        internal static string String00052
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4668), resourceCulture);
            }
        }

        internal static string String00053
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11752), resourceCulture);
            }
        }

        internal static string String00054
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11778), resourceCulture);
            }
        }

        internal static string String00055
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11804), resourceCulture);
            }
        }

        internal static string String00056
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4822), resourceCulture);
            }
        }

        internal static string String00057
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4896), resourceCulture);
            }
        }

        internal static string String00058
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11830), resourceCulture);
            }
        }

        internal static string String00059
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11856), resourceCulture);
            }
        }

        internal static string String00060
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11882), resourceCulture);
            }
        }

        internal static string String00061
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(7908), resourceCulture);
            }
        }

        internal static string String00062
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11908), resourceCulture);
            }
        }

        internal static string String00063
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11934), resourceCulture);
            }
        }

        internal static string String00064
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4076), resourceCulture);
            }
        }

        internal static string String00065
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4128), resourceCulture);
            }
        }

        internal static string String00066
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3078), resourceCulture);
            }
        }

        internal static string String00067
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3104), resourceCulture);
            }
        }

        internal static string String00068
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3130), resourceCulture);
            }
        }

        internal static string String00069
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3182), resourceCulture);
            }
        }

        internal static string String00070
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3208), resourceCulture);
            }
        }

        internal static string String00071
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3234), resourceCulture);
            }
        }

        internal static string String00072
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3260), resourceCulture);
            }
        }

        internal static string String00073
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3286), resourceCulture);
            }
        }

        internal static string String00074
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3312), resourceCulture);
            }
        }

        internal static string String00075
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3338), resourceCulture);
            }
        }

        internal static string String00076
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4182), resourceCulture);
            }
        }

        internal static string String00077
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4050), resourceCulture);
            }
        }

        internal static string String00078
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11960), resourceCulture);
            }
        }

        internal static string String00079
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(11986), resourceCulture);
            }
        }

        internal static string String00080
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3156), resourceCulture);
            }
        }

        internal static string String00081
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12012), resourceCulture);
            }
        }

        internal static string String00082
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4948), resourceCulture);
            }
        }

        internal static string String00083
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12038), resourceCulture);
            }
        }

        internal static string String00084
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12064), resourceCulture);
            }
        }

        internal static string String00085
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3556), resourceCulture);
            }
        }

        internal static string String00086
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12090), resourceCulture);
            }
        }

        internal static string String00087
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12116), resourceCulture);
            }
        }

        internal static string String00088
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4024), resourceCulture);
            }
        }

        internal static string String00089
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4380), resourceCulture);
            }
        }

        internal static string String00090
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12142), resourceCulture);
            }
        }

        internal static string String00091
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12168), resourceCulture);
            }
        }

        internal static string String00092
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4102), resourceCulture);
            }
        }

        internal static string String00093
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12194), resourceCulture);
            }
        }

        internal static string String00094
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3894), resourceCulture);
            }
        }

        internal static string String00095
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12220), resourceCulture);
            }
        }

        internal static string String00096
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12246), resourceCulture);
            }
        }

        internal static string String00097
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12272), resourceCulture);
            }
        }

        internal static string String00098
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12298), resourceCulture);
            }
        }

        internal static string String00099
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12324), resourceCulture);
            }
        }

        internal static string String00100
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12350), resourceCulture);
            }
        }

        internal static string String00101
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(12376), resourceCulture);
            }
        }

        internal static string String00102
        {
            get
            {
                return ResourceManager.GetString(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(4848), resourceCulture);
            }
        }
    }
}
