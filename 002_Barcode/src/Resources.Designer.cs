namespace Barcode
{
    [global::System.Diagnostics.DebuggerNonUserCode]
    [global::System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0")]
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        private static global::System.Globalization.CultureInfo resourceCulture;

        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                {
                    resourceMan = new global::System.Resources.ResourceManager("Barcode.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static string bar0003_06
        {
            get { return ResourceManager.GetString("bar0003_06", resourceCulture); }
        }

        internal static string bar0003_07
        {
            get { return ResourceManager.GetString("bar0003_07", resourceCulture); }
        }

        internal static string bar0003_08
        {
            get { return ResourceManager.GetString("bar0003_08", resourceCulture); }
        }

        internal static string bar0003_09
        {
            get { return ResourceManager.GetString("bar0003_09", resourceCulture); }
        }

        internal static string bar0003_10
        {
            get { return ResourceManager.GetString("bar0003_10", resourceCulture); }
        }

        internal static string bar0003_11
        {
            get { return ResourceManager.GetString("bar0003_11", resourceCulture); }
        }

        internal static string bar0003_12
        {
            get { return ResourceManager.GetString("bar0003_12", resourceCulture); }
        }

        internal static string bar0003_13
        {
            get { return ResourceManager.GetString("bar0003_13", resourceCulture); }
        }

        internal static string bar0003_14
        {
            get { return ResourceManager.GetString("bar0003_14", resourceCulture); }
        }

        internal static string bar0003_15
        {
            get { return ResourceManager.GetString("bar0003_15", resourceCulture); }
        }

        internal static string bar0003_16
        {
            get { return ResourceManager.GetString("bar0003_16", resourceCulture); }
        }

        internal static string bar0003_17
        {
            get { return ResourceManager.GetString("bar0003_17", resourceCulture); }
        }

        internal static string bar0003_18
        {
            get { return ResourceManager.GetString("bar0003_18", resourceCulture); }
        }

        internal static string bar0003_19
        {
            get { return ResourceManager.GetString("bar0003_19", resourceCulture); }
        }

        internal static string bar0003_20
        {
            get { return ResourceManager.GetString("bar0003_20", resourceCulture); }
        }

        internal static string bar0003_21
        {
            get { return ResourceManager.GetString("bar0003_21", resourceCulture); }
        }

        internal static string bar0003_22
        {
            get { return ResourceManager.GetString("bar0003_22", resourceCulture); }
        }

        internal static string bar0003_24
        {
            get { return ResourceManager.GetString("bar0003_24", resourceCulture); }
        }

        internal static string bar0003_25
        {
            get { return ResourceManager.GetString("bar0003_25", resourceCulture); }
        }

        internal static string bar0003_26
        {
            get { return ResourceManager.GetString("bar0003_26", resourceCulture); }
        }

        internal static string bar0003_27
        {
            get { return ResourceManager.GetString("bar0003_27", resourceCulture); }
        }

        internal static string bar0003_28
        {
            get { return ResourceManager.GetString("bar0003_28", resourceCulture); }
        }

        internal static string bar0003_29
        {
            get { return ResourceManager.GetString("bar0003_29", resourceCulture); }
        }

        internal static string bar0003_30
        {
            get { return ResourceManager.GetString("bar0003_30", resourceCulture); }
        }

        internal static string bar0003_31
        {
            get { return ResourceManager.GetString("bar0003_31", resourceCulture); }
        }

        internal static string bar0003_32
        {
            get { return ResourceManager.GetString("bar0003_32", resourceCulture); }
        }

        internal static string bar0003_33
        {
            get { return ResourceManager.GetString("bar0003_33", resourceCulture); }
        }

        internal static string bar0003_34
        {
            get { return ResourceManager.GetString("bar0003_34", resourceCulture); }
        }

        internal static string str187
        {
            get { return ResourceManager.GetString("str187", resourceCulture); }
        }

        internal static string str221
        {
            get { return ResourceManager.GetString("str221", resourceCulture); }
        }

        internal static string str224
        {
            get { return ResourceManager.GetString("str224", resourceCulture); }
        }

        internal static string str514
        {
            get { return ResourceManager.GetString("str514", resourceCulture); }
        }
    }
}
