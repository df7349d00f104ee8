namespace Barcode {
    /// <summary>
    ///   Класс ресурса со строгой типизацией для поиска локализованных строк и т.д.
    /// </summary>
    // Этот класс создан автоматически с помощью класса StronglyTypedResourceBuilder
    // на основе такого файла ресурсов, как Resource_RUS.resx.
    // Чтобы добавить или удалить член, измените файл .ResX, а затем перезапустите ResGen
    // с параметром /str или перестройте свой проект VS.
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal class Resource_RUS {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Resource_RUS() {
        }
        
        /// <summary>
        ///   Возвращает кэшированный экземпляр ResourceManager, использованный этим классом.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Barcode.Resource_RUS", typeof(Resource_RUS).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        /// <summary>
        ///   Перезаписывает свойство CurrentUICulture текущего потока для всех
        ///   обращений к ресурсу с помощью этого класса ресурса со строгой типизацией.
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
        
        internal static string String00001 {
            get {
                return ResourceManager.GetString("String00001", resourceCulture);
            }
        }
        
        internal static string String00002 {
            get {
                return ResourceManager.GetString("String00002", resourceCulture);
            }
        }
        
        internal static string String00003 {
            get {
                return ResourceManager.GetString("String00003", resourceCulture);
            }
        }
        
        internal static string String00004 {
            get {
                return ResourceManager.GetString("String00004", resourceCulture);
            }
        }
        
        internal static string String00005 {
            get {
                return ResourceManager.GetString("String00005", resourceCulture);
            }
        }
        
        internal static string String00006 {
            get {
                return ResourceManager.GetString("String00006", resourceCulture);
            }
        }
        
        internal static string String00007 {
            get {
                return ResourceManager.GetString("String00007", resourceCulture);
            }
        }
        
        internal static string String00008 {
            get {
                return ResourceManager.GetString("String00008", resourceCulture);
            }
        }
        
        internal static string String00009 {
            get {
                return ResourceManager.GetString("String00009", resourceCulture);
            }
        }
        
        internal static string String00010 {
            get {
                return ResourceManager.GetString("String00010", resourceCulture);
            }
        }
        
        internal static string String00011 {
            get {
                return ResourceManager.GetString("String00011", resourceCulture);
            }
        }
        
        internal static string String00012 {
            get {
                return ResourceManager.GetString("String00012", resourceCulture);
            }
        }
        
        internal static string String00013 {
            get {
                return ResourceManager.GetString("String00013", resourceCulture);
            }
        }
        
        internal static string String00014 {
            get {
                return ResourceManager.GetString("String00014", resourceCulture);
            }
        }
        
        internal static string String00015 {
            get {
                return ResourceManager.GetString("String00015", resourceCulture);
            }
        }
        
        internal static string String00016 {
            get {
                return ResourceManager.GetString("String00016", resourceCulture);
            }
        }

        internal static string String00017 {
            get {
                return ResourceManager.GetString("String00017", resourceCulture);
            }
        }
        
        internal static string String00018 {
            get {
                return ResourceManager.GetString("String00018", resourceCulture);
            }
        }
        
        internal static string String00019 {
            get {
                return ResourceManager.GetString("String00019", resourceCulture);
            }
        }
        
        internal static string String00020 {
            get {
                return ResourceManager.GetString("String00020", resourceCulture);
            }
        }
        
        internal static string String00021 {
            get {
                return ResourceManager.GetString("String00021", resourceCulture);
            }
        }

        internal static string String00022 {
            get {
                return ResourceManager.GetString("String00022", resourceCulture);
            }
        }
        
        internal static string String00023 {
            get {
                return ResourceManager.GetString("String00023", resourceCulture);
            }
        }
        
        internal static string String00024 {
            get {
                return ResourceManager.GetString("String00024", resourceCulture);
            }
        }
        
        internal static string String00025 {
            get {
                return ResourceManager.GetString("String00025", resourceCulture);
            }
        }
        
        internal static string String00026 {
            get {
                return ResourceManager.GetString("String00026", resourceCulture);
            }
        }
        
        internal static string String00027 {
            get {
                return ResourceManager.GetString("String00027", resourceCulture);
            }
        }
        
        internal static string String00028 {
            get {
                return ResourceManager.GetString("String00028", resourceCulture);
            }
        }
        
        internal static string String00029 {
            get {
                return ResourceManager.GetString("String00029", resourceCulture);
            }
        }
        
        internal static string String00030 {
            get {
                return ResourceManager.GetString("String00030", resourceCulture);
            }
        }
        
        internal static string String00031 {
            get {
                return ResourceManager.GetString("String00031", resourceCulture);
            }
        }
        
        internal static string String00032 {
            get {
                return ResourceManager.GetString("String00032", resourceCulture);
            }
        }
        
        internal static string String00033 {
            get {
                return ResourceManager.GetString("String00033", resourceCulture);
            }
        }
        
        internal static string String00034 {
            get {
                return ResourceManager.GetString("String00034", resourceCulture);
            }
        }
        
        internal static string String00035 {
            get {
                return ResourceManager.GetString("String00035", resourceCulture);
            }
        }
        
        internal static string String00036 {
            get {
                return ResourceManager.GetString("String00036", resourceCulture);
            }
        }
        
        internal static string String00037 {
            get {
                return ResourceManager.GetString("String00037", resourceCulture);
            }
        }
        
        internal static string String00038 {
            get {
                return ResourceManager.GetString("String00038", resourceCulture);
            }
        }

        internal static string String00039 {
            get {
                return ResourceManager.GetString("String00039", resourceCulture);
            }
        }        
        
        internal static string String00040 {
            get {
                return ResourceManager.GetString("String00040", resourceCulture);
            }
        }
        
        internal static string String00041 {
            get {
                return ResourceManager.GetString("String00041", resourceCulture);
            }
        }
        
        internal static string String00042 {
            get {
                return ResourceManager.GetString("String00042", resourceCulture);
            }
        }
        
        internal static string String00043 {
            get {
                return ResourceManager.GetString("String00043", resourceCulture);
            }
        }
        
        internal static string String00044 {
            get {
                return ResourceManager.GetString("String00044", resourceCulture);
            }
        }
        
        internal static string String00045 {
            get {
                return ResourceManager.GetString("String00045", resourceCulture);
            }
        }
        
        internal static string String00046 {
            get {
                return ResourceManager.GetString("String00046", resourceCulture);
            }
        }
        
        internal static string String00047 {
            get {
                return ResourceManager.GetString("String00047", resourceCulture);
            }
        }
        
        internal static string String00048 {
            get {
                return ResourceManager.GetString("String00048", resourceCulture);
            }
        }
        
        internal static string String00049 {
            get {
                return ResourceManager.GetString("String00049", resourceCulture);
            }
        }
        
        internal static string String00050 {
            get {
                return ResourceManager.GetString("String00050", resourceCulture);
            }
        }
        
        internal static string String00051 {
            get {
                return ResourceManager.GetString("String00051", resourceCulture);
            }
        }

        internal static string String00052 {
            get {
                return ResourceManager.GetString("String00052", resourceCulture);
            }
        }
        
        internal static string String00053 {
            get {
                return ResourceManager.GetString("String00053", resourceCulture);
            }
        }
        
        internal static string String00054 {
            get {
                return ResourceManager.GetString("String00054", resourceCulture);
            }
        }
        
        internal static string String00055 {
            get {
                return ResourceManager.GetString("String00055", resourceCulture);
            }
        }

        internal static string String00056 {
            get {
                return ResourceManager.GetString("String00056", resourceCulture);
            }
        }
        
        internal static string String00057 {
            get {
                return ResourceManager.GetString("String00057", resourceCulture);
            }
        }
        
        internal static string String00058 {
            get {
                return ResourceManager.GetString("String00058", resourceCulture);
            }
        }
        
        internal static string String00059 {
            get {
                return ResourceManager.GetString("String00059", resourceCulture);
            }
        }
        
        internal static string String00060 {
            get {
                return ResourceManager.GetString("String00060", resourceCulture);
            }
        }
        
        internal static string String00061 {
            get {
                return ResourceManager.GetString("String00061", resourceCulture);
            }
        }
        
        internal static string String00062 {
            get {
                return ResourceManager.GetString("String00062", resourceCulture);
            }
        }
        
        internal static string String00063 {
            get {
                return ResourceManager.GetString("String00063", resourceCulture);
            }
        }
        
        internal static string String00064 {
            get {
                return ResourceManager.GetString("String00064", resourceCulture);
            }
        }
        
        internal static string String00065 {
            get {
                return ResourceManager.GetString("String00065", resourceCulture);
            }
        }
        
        internal static string String00066 {
            get {
                return ResourceManager.GetString("String00066", resourceCulture);
            }
        }
        
        internal static string String00067 {
            get {
                return ResourceManager.GetString("String00067", resourceCulture);
            }
        }
        
        internal static string String00068 {
            get {
                return ResourceManager.GetString("String00068", resourceCulture);
            }
        }
        
        internal static string String00069 {
            get {
                return ResourceManager.GetString("String00069", resourceCulture);
            }
        }
        
        internal static string String00070 {
            get {
                return ResourceManager.GetString("String00070", resourceCulture);
            }
        }

        internal static string String00071 {
            get {
                return ResourceManager.GetString("String00071", resourceCulture);
            }
        }
        
        internal static string String00072 {
            get {
                return ResourceManager.GetString("String00072", resourceCulture);
            }
        }
        
        internal static string String00073 {
            get {
                return ResourceManager.GetString("String00073", resourceCulture);
            }
        }
        
        internal static string String00074 {
            get {
                return ResourceManager.GetString("String00074", resourceCulture);
            }
        }
        
        internal static string String00075 {
            get {
                return ResourceManager.GetString("String00075", resourceCulture);
            }
        }
        
        internal static string String00076 {
            get {
                return ResourceManager.GetString("String00076", resourceCulture);
            }
        }
        
        internal static string String00077 {
            get {
                return ResourceManager.GetString("String00077", resourceCulture);
            }
        }

        internal static string String00078 {
            get {
                return ResourceManager.GetString("String00078", resourceCulture);
            }
        }
        
        internal static string String00079 {
            get {
                return ResourceManager.GetString("String00079", resourceCulture);
            }
        }
        
        internal static string String00080 {
            get {
                return ResourceManager.GetString("String00080", resourceCulture);
            }
        }
        
        internal static string String00081 {
            get {
                return ResourceManager.GetString("String00081", resourceCulture);
            }
        }
        
        internal static string String00082 {
            get {
                return ResourceManager.GetString("String00082", resourceCulture);
            }
        }
        
        internal static string String00083 {
            get {
                return ResourceManager.GetString("String00083", resourceCulture);
            }
        }
        
        internal static string String00084 {
            get {
                return ResourceManager.GetString("String00084", resourceCulture);
            }
        }
        
        internal static string String00085 {
            get {
                return ResourceManager.GetString("String00085", resourceCulture);
            }
        }
        
        internal static string String00086 {
            get {
                return ResourceManager.GetString("String00086", resourceCulture);
            }
        }
        
        internal static string String00087 {
            get {
                return ResourceManager.GetString("String00087", resourceCulture);
            }
        }

        internal static string String00088 {
            get {
                return ResourceManager.GetString("String00088", resourceCulture);
            }
        }
        
        internal static string String00089 {
            get {
                return ResourceManager.GetString("String00089", resourceCulture);
            }
        }
        
        internal static string String00090 {
            get {
                return ResourceManager.GetString("String00090", resourceCulture);
            }
        }
        
        internal static string String00091 {
            get {
                return ResourceManager.GetString("String00091", resourceCulture);
            }
        }
        
        internal static string String00092 {
            get {
                return ResourceManager.GetString("String00092", resourceCulture);
            }
        }
        
        internal static string String00093 {
            get {
                return ResourceManager.GetString("String00093", resourceCulture);
            }
        }
        
        internal static string String00094 {
            get {
                return ResourceManager.GetString("String00094", resourceCulture);
            }
        }
        
        internal static string String00095 {
            get {
                return ResourceManager.GetString("String00095", resourceCulture);
            }
        }
        
        internal static string String00096 {
            get {
                return ResourceManager.GetString("String00096", resourceCulture);
            }
        }
        
        internal static string String00097 {
            get {
                return ResourceManager.GetString("String00097", resourceCulture);
            }
        }

        internal static string String00098 {
            get {
                return ResourceManager.GetString("String00098", resourceCulture);
            }
        }        
        
        internal static string String00099 {
            get {
                return ResourceManager.GetString("String00099", resourceCulture);
            }
        }
        
        internal static string String00100 {
            get {
                return ResourceManager.GetString("String00100", resourceCulture);
            }
        }
        
        internal static string String00101 {
            get {
                return ResourceManager.GetString("String00101", resourceCulture);
            }
        }
        
        internal static string String00102 {
            get {
                return ResourceManager.GetString("String00102", resourceCulture);
            }
        }
    }
}
