namespace Barcode {
    /// <summary>
    ///   Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    /// </summary>
    // Cette classe a été générée automatiquement par la classe StronglyTypedResourceBuilder.
    // à l'aide d'un outil, tel que ResGen ou Visual Studio.
    // Pour ajouter ou supprimer un membre, modifiez votre fichier .ResX, puis réexécutez ResGen
    // avec l'option /str ou régénérez votre projet VS.
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal class Resource_FRA {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        internal Resource_FRA() {
        }

        /// <summary>
        ///   Recherche dans le cache ResourceManager l'instance ResourceManager de cette classe.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Barcode.Resource_FRA", typeof(Resource_FRA).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        /// <summary>
        ///   Remplace la propriété CurrentUICulture du thread actuel pour toutes
        ///   les recherches de ressources à l'aide de cette classe de ressource fortement typée.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture {
            get {
                return resourceCulture;
            }
            set {
                resourceCulture = value;
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à &lt;#&gt;.
        /// </summary>
        internal static string String00001 {
            get {
                return ResourceManager.GetString("String00001", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13052910.
        /// </summary>
        internal static string String00002 {
            get {
                return ResourceManager.GetString("String00002", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10102910.
        /// </summary>
        internal static string String00003 {
            get {
                return ResourceManager.GetString("String00003", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10182910.
        /// </summary>
        internal static string String00004 {
            get {
                return ResourceManager.GetString("String00004", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10192910.
        /// </summary>
        internal static string String00005 {
            get {
                return ResourceManager.GetString("String00005", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10202910.
        /// </summary>
        internal static string String00006 {
            get {
                return ResourceManager.GetString("String00006", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10942910.
        /// </summary>
        internal static string String00007 {
            get {
                return ResourceManager.GetString("String00007", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13032910.
        /// </summary>
        internal static string String00008 {
            get {
                return ResourceManager.GetString("String00008", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10552910.
        /// </summary>
        internal static string String00009 {
            get {
                return ResourceManager.GetString("String00009", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à Barcode.exe.
        /// </summary>
        internal static string String00010 {
            get {
                return ResourceManager.GetString("String00010", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à Barcode.txt.
        /// </summary>
        internal static string String00011 {
            get {
                return ResourceManager.GetString("String00011", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à Argument -d.
        /// </summary>
        internal static string String00012 {
            get {
                return ResourceManager.GetString("String00012", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à Argument de session -t.
        /// </summary>
        internal static string String00013 {
            get {
                return ResourceManager.GetString("String00013", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à &lt;Unité de pesée&gt;
        ///  G: Grammes
        ///  K: Kilogrammes
        ///&lt;/Unité de pesée&gt;.
        /// </summary>
        internal static string String00014 {
            get {
                return ResourceManager.GetString("String00014", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10103010.
        /// </summary>
        internal static string String00015 {
            get {
                return ResourceManager.GetString("String00015", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10193010.
        /// </summary>
        internal static string String00016 {
            get {
                return ResourceManager.GetString("String00016", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10203010.
        /// </summary>
        internal static string String00017 {
            get {
                return ResourceManager.GetString("String00017", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11053010.
        /// </summary>
        internal static string String00018 {
            get {
                return ResourceManager.GetString("String00018", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11233010.
        /// </summary>
        internal static string String00019 {
            get {
                return ResourceManager.GetString("String00019", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10183010.
        /// </summary>
        internal static string String00020 {
            get {
                return ResourceManager.GetString("String00020", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13083010.
        /// </summary>
        internal static string String00021 {
            get {
                return ResourceManager.GetString("String00021", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13113010.
        /// </summary>
        internal static string String00022 {
            get {
                return ResourceManager.GetString("String00022", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11113010.
        /// </summary>
        internal static string String00023 {
            get {
                return ResourceManager.GetString("String00023", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11123010.
        /// </summary>
        internal static string String00024 {
            get {
                return ResourceManager.GetString("String00024", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10943010.
        /// </summary>
        internal static string String00025 {
            get {
                return ResourceManager.GetString("String00025", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12623010.
        /// </summary>
        internal static string String00026 {
            get {
                return ResourceManager.GetString("String00026", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843010.
        /// </summary>
        internal static string String00027 {
            get {
                return ResourceManager.GetString("String00027", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843110.
        /// </summary>
        internal static string String00028 {
            get {
                return ResourceManager.GetString("String00028", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622910.
        /// </summary>
        internal static string String00029 {
            get {
                return ResourceManager.GetString("String00029", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10113210.
        /// </summary>
        internal static string String00030 {
            get {
                return ResourceManager.GetString("String00030", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10113110.
        /// </summary>
        internal static string String00031 {
            get {
                return ResourceManager.GetString("String00031", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10193110.
        /// </summary>
        internal static string String00032 {
            get {
                return ResourceManager.GetString("String00032", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10203110.
        /// </summary>
        internal static string String00033 {
            get {
                return ResourceManager.GetString("String00033", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11053110.
        /// </summary>
        internal static string String00034 {
            get {
                return ResourceManager.GetString("String00034", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10183110.
        /// </summary>
        internal static string String00035 {
            get {
                return ResourceManager.GetString("String00035", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13083110.
        /// </summary>
        internal static string String00036 {
            get {
                return ResourceManager.GetString("String00036", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13113110.
        /// </summary>
        internal static string String00037 {
            get {
                return ResourceManager.GetString("String00037", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11113110.
        /// </summary>
        internal static string String00038 {
            get {
                return ResourceManager.GetString("String00038", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11123110.
        /// </summary>
        internal static string String00039 {
            get {
                return ResourceManager.GetString("String00039", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10943110.
        /// </summary>
        internal static string String00040 {
            get {
                return ResourceManager.GetString("String00040", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12623110.
        /// </summary>
        internal static string String00041 {
            get {
                return ResourceManager.GetString("String00041", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843210.
        /// </summary>
        internal static string String00042 {
            get {
                return ResourceManager.GetString("String00042", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12623210.
        /// </summary>
        internal static string String00043 {
            get {
                return ResourceManager.GetString("String00043", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10102810.
        /// </summary>
        internal static string String00044 {
            get {
                return ResourceManager.GetString("String00044", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10193210.
        /// </summary>
        internal static string String00045 {
            get {
                return ResourceManager.GetString("String00045", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10053210.
        /// </summary>
        internal static string String00046 {
            get {
                return ResourceManager.GetString("String00046", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10213210.
        /// </summary>
        internal static string String00047 {
            get {
                return ResourceManager.GetString("String00047", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10233210.
        /// </summary>
        internal static string String00048 {
            get {
                return ResourceManager.GetString("String00048", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11013210.
        /// </summary>
        internal static string String00049 {
            get {
                return ResourceManager.GetString("String00049", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11193210.
        /// </summary>
        internal static string String00050 {
            get {
                return ResourceManager.GetString("String00050", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10203210.
        /// </summary>
        internal static string String00051 {
            get {
                return ResourceManager.GetString("String00051", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11053210.
        /// </summary>
        internal static string String00052 {
            get {
                return ResourceManager.GetString("String00052", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11073210.
        /// </summary>
        internal static string String00053 {
            get {
                return ResourceManager.GetString("String00053", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11173210.
        /// </summary>
        internal static string String00054 {
            get {
                return ResourceManager.GetString("String00054", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11183210.
        /// </summary>
        internal static string String00055 {
            get {
                return ResourceManager.GetString("String00055", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11613210.
        /// </summary>
        internal static string String00056 {
            get {
                return ResourceManager.GetString("String00056", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11623210.
        /// </summary>
        internal static string String00057 {
            get {
                return ResourceManager.GetString("String00057", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12413210.
        /// </summary>
        internal static string String00058 {
            get {
                return ResourceManager.GetString("String00058", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12713210.
        /// </summary>
        internal static string String00059 {
            get {
                return ResourceManager.GetString("String00059", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13083210.
        /// </summary>
        internal static string String00060 {
            get {
                return ResourceManager.GetString("String00060", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13033210.
        /// </summary>
        internal static string String00061 {
            get {
                return ResourceManager.GetString("String00061", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13113210.
        /// </summary>
        internal static string String00062 {
            get {
                return ResourceManager.GetString("String00062", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11033210.
        /// </summary>
        internal static string String00063 {
            get {
                return ResourceManager.GetString("String00063", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12613210.
        /// </summary>
        internal static string String00064 {
            get {
                return ResourceManager.GetString("String00064", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10153210.
        /// </summary>
        internal static string String00065 {
            get {
                return ResourceManager.GetString("String00065", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12621810.
        /// </summary>
        internal static string String00066 {
            get {
                return ResourceManager.GetString("String00066", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12621910.
        /// </summary>
        internal static string String00067 {
            get {
                return ResourceManager.GetString("String00067", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622010.
        /// </summary>
        internal static string String00068 {
            get {
                return ResourceManager.GetString("String00068", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10844510.
        /// </summary>
        internal static string String00069 {
            get {
                return ResourceManager.GetString("String00069", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10844610.
        /// </summary>
        internal static string String00070 {
            get {
                return ResourceManager.GetString("String00070", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10844710.
        /// </summary>
        internal static string String00071 {
            get {
                return ResourceManager.GetString("String00071", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10154510.
        /// </summary>
        internal static string String00072 {
            get {
                return ResourceManager.GetString("String00072", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10154610.
        /// </summary>
        internal static string String00073 {
            get {
                return ResourceManager.GetString("String00073", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10154710.
        /// </summary>
        internal static string String00074 {
            get {
                return ResourceManager.GetString("String00074", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10154410.
        /// </summary>
        internal static string String00075 {
            get {
                return ResourceManager.GetString("String00075", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843510.
        /// </summary>
        internal static string String00076 {
            get {
                return ResourceManager.GetString("String00076", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843610.
        /// </summary>
        internal static string String00077 {
            get {
                return ResourceManager.GetString("String00077", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843710.
        /// </summary>
        internal static string String00078 {
            get {
                return ResourceManager.GetString("String00078", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843410.
        /// </summary>
        internal static string String00079 {
            get {
                return ResourceManager.GetString("String00079", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13033110.
        /// </summary>
        internal static string String00080 {
            get {
                return ResourceManager.GetString("String00080", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13033010.
        /// </summary>
        internal static string String00081 {
            get {
                return ResourceManager.GetString("String00081", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10193010... suite d&apos;après 1ère val Palette DDT.
        /// </summary>
        internal static string String00082 {
            get {
                return ResourceManager.GetString("String00082", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10334410.
        /// </summary>
        internal static string String00083 {
            get {
                return ResourceManager.GetString("String00083", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11053010... suite d&apos;après 1ère val Palette DDT.
        /// </summary>
        internal static string String00084 {
            get {
                return ResourceManager.GetString("String00084", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843910.
        /// </summary>
        internal static string String00085 {
            get {
                return ResourceManager.GetString("String00085", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11113010... suite d&apos;après 1ère val Palette DDT.
        /// </summary>
        internal static string String00086 {
            get {
                return ResourceManager.GetString("String00086", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843810.
        /// </summary>
        internal static string String00087 {
            get {
                return ResourceManager.GetString("String00087", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10843910... suite d&apos;après 1ère val Palette DDT.
        /// </summary>
        internal static string String00088 {
            get {
                return ResourceManager.GetString("String00088", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10304410.
        /// </summary>
        internal static string String00089 {
            get {
                return ResourceManager.GetString("String00089", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622101.
        /// </summary>
        internal static string String00090 {
            get {
                return ResourceManager.GetString("String00090", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622001.
        /// </summary>
        internal static string String00091 {
            get {
                return ResourceManager.GetString("String00091", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10153210... suite d&apos;après 1ère val Palette DDT.
        /// </summary>
        internal static string String00092 {
            get {
                return ResourceManager.GetString("String00092", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622202.
        /// </summary>
        internal static string String00093 {
            get {
                return ResourceManager.GetString("String00093", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 11173210... suite d&apos;après 1ère val Palette DDT.
        /// </summary>
        internal static string String00094 {
            get {
                return ResourceManager.GetString("String00094", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622201.
        /// </summary>
        internal static string String00095 {
            get {
                return ResourceManager.GetString("String00095", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622302.
        /// </summary>
        internal static string String00096 {
            get {
                return ResourceManager.GetString("String00096", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622202... suite d&apos;après 1ère val Palette DDT.
        /// </summary>
        internal static string String00097 {
            get {
                return ResourceManager.GetString("String00097", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622402.
        /// </summary>
        internal static string String00098 {
            get {
                return ResourceManager.GetString("String00098", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622301... suite d&apos;après 1ère val Palette DDT.
        /// </summary>
        internal static string String00099 {
            get {
                return ResourceManager.GetString("String00099", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 12622501.
        /// </summary>
        internal static string String00100 {
            get {
                return ResourceManager.GetString("String00100", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 10102911.
        /// </summary>
        internal static string String00101 {
            get {
                return ResourceManager.GetString("String00101", resourceCulture);
            }
        }

        /// <summary>
        ///   Recherche une chaîne localisée semblable à 13052911.
        /// </summary>
        internal static string String00102 {
            get {
                return ResourceManager.GetString("String00102", resourceCulture);
            }
        }
    }
}
