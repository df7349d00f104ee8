namespace Barcode {
    /// <summary>
    ///   A strongly-typed resource class, for looking up localized strings, etc.
    /// </summary>
    // 此类是由 StronglyTypedResourceBuilder
    // 类通过类似于 ResGen 或 Visual Studio 的工具自动生成的。
    // 若要添加或移除成员，请编辑 .ResX 文件，然后重新运行 ResGen
    // (以 /str 作为命令选项)，或重新生成 VS 项目。
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    internal class Resource_ENG {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Resource_ENG() {
            ModuleInitializer.Initialize();
        }
        
        /// <summary>
        ///   返回此类使用的缓存的 ResourceManager 实例。
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if ((resourceMan == null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Barcode.Resource_ENG", typeof(Resource_ENG).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        /// <summary>
        ///   使用此强类型资源类，为所有资源查找
        ///   重写当前线程的 CurrentUICulture 属性。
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
        ///   查找类似 [选用方式区]: 的本地化字符串。
        /// </summary>
        internal static string String00001 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(10920), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 语言 的本地化字符串。
        /// </summary>
        internal static string String00002 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3582), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 中文繁體 的本地化字符串。
        /// </summary>
        internal static string String00003 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3608), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 中文简体 的本地化字符串。
        /// </summary>
        internal static string String00004 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3634), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 印尼文 的本地化字符串。
        /// </summary>
        internal static string String00005 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3660), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 马来文 的本地化字符串。
        /// </summary>
        internal static string String00006 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3686), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 泰文 的本地化字符串。
        /// </summary>
        internal static string String00007 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3712), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 越南文 的本地化字符串。
        /// </summary>
        internal static string String00008 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3738), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 日文 的本地化字符串。
        /// </summary>
        internal static string String00009 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3764), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 韩文 的本地化字符串。
        /// </summary>
        internal static string String00010 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3790), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 印地文 的本地化字符串。
        /// </summary>
        internal static string String00011 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3816), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 尼泊尔文 的本地化字符串。
        /// </summary>
        internal static string String00012 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3842), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 孟加拉文 的本地化字符串。
        /// </summary>
        internal static string String00013 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3868), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 英语 的本地化字符串。
        /// </summary>
        internal static string String00014 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(10946), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 机种代号 的本地化字符串。
        /// </summary>
        internal static string String00015 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(10972), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码类别 的本地化字符串。
        /// </summary>
        internal static string String00016 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(10998), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 大概念 的本地化字符串。
        /// </summary>
        internal static string String00017 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11024), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 小概念 的本地化字符串。
        /// </summary>
        internal static string String00018 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11050), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 产品型号 的本地化字符串。
        /// </summary>
        internal static string String00019 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11076), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 零件编号 的本地化字符串。
        /// </summary>
        internal static string String00020 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11102), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 零件名 的本地化字符串。
        /// </summary>
        internal static string String00021 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11128), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 前缀 的本地化字符串。
        /// </summary>
        internal static string String00022 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11154), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 Lot 号 的本地化字符串。
        /// </summary>
        internal static string String00023 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11180), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 后缀 的本地化字符串。
        /// </summary>
        internal static string String00024 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11206), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 匹配 的本地化字符串。
        /// </summary>
        internal static string String00025 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11232), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 比对字符串的第N码 的本地化字符串。
        /// </summary>
        internal static string String00026 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11258), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 合并符 的本地化字符串。
        /// </summary>
        internal static string String00027 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11284), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 File Path 的本地化字符串。
        /// </summary>
        internal static string String00028 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11310), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 面板 的本地化字符串。
        /// </summary>
        internal static string String00029 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11336), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 IQC参数 的本地化字符串。
        /// </summary>
        internal static string String00030 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11362), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 烧录设备 的本地化字符串。
        /// </summary>
        internal static string String00031 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11388), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 产品厂商 的本地化字符串。
        /// </summary>
        internal static string String00032 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11414), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 产品名称 的本地化字符串。
        /// </summary>
        internal static string String00033 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11440), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 附加字符 的本地化字符串。
        /// </summary>
        internal static string String00034 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11466), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 最大流水號 的本地化字符串。
        /// </summary>
        internal static string String00035 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11492), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 料号 的本地化字符串。
        /// </summary>
        internal static string String00036 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11518), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 才操作 的本地化字符串。
        /// </summary>
        internal static string String00037 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11544), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 已维护有效路径 的本地化字符串。
        /// </summary>
        internal static string String00038 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11570), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 中包号 的本地化字符串。
        /// </summary>
        internal static string String00039 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11596), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 当前站别正常 的本地化字符串。
        /// </summary>
        internal static string String00040 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11622), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 盒子号 的本地化字符串。
        /// </summary>
        internal static string String00041 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11648), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 C码检查 的本地化字符串。
        /// </summary>
        internal static string String00042 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11674), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码比对 的本地化字符串。
        /// </summary>
        internal static string String00043 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11700), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 包覆箱 的本地化字符串。
        /// </summary>
        internal static string String00044 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11726), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 包覆大箱 的本地化字符串。
        /// </summary>
        internal static string String00045 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4974), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 包覆小箱 的本地化字符串。
        /// </summary>
        internal static string String00046 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4922), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 返回第一個查到的記錄 的本地化字符串。
        /// </summary>
        internal static string String00047 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3920), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 组柜 的本地化字符串。
        /// </summary>
        internal static string String00048 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3946), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 检查起始位置 的本地化字符串。
        /// </summary>
        internal static string String00049 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3972), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 检查长度 的本地化字符串。
        /// </summary>
        internal static string String00050 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3998), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 消息 的本地化字符串。
        /// </summary>
        internal static string String00051 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4354), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 标准流水号 的本地化字符串。
        /// </summary>
        internal static string String00052 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4668), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 供应商型号 的本地化字符串。
        /// </summary>
        internal static string String00053 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11752), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 等于条码 的本地化字符串。
        /// </summary>
        internal static string String00054 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11778), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 第N位 的本地化字符串。
        /// </summary>
        internal static string String00055 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11804), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 客户端和服务器端断开连接 的本地化字符串。
        /// </summary>
        internal static string String00056 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4822), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 文件夹扫描 的本地化字符串。
        /// </summary>
        internal static string String00057 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4896), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 管制功能 的本地化字符串。
        /// </summary>
        internal static string String00058 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11830), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 項目名稱 的本地化字符串。
        /// </summary>
        internal static string String00059 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11856), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 客戶端認證碼 的本地化字符串。
        /// </summary>
        internal static string String00060 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11882), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 客戶端認證碼長度 的本地化字符串。
        /// </summary>
        internal static string String00061 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(7908), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 小箱码 的本地化字符串。
        /// </summary>
        internal static string String00062 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11908), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 小箱号 的本地化字符串。
        /// </summary>
        internal static string String00063 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11934), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 文件夹 的本地化字符串。
        /// </summary>
        internal static string String00064 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4076), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 大箱码 的本地化字符串。
        /// </summary>
        internal static string String00065 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4128), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 大箱号 的本地化字符串。
        /// </summary>
        internal static string String00066 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3078), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 客户端启用 的本地化字符串。
        /// </summary>
        internal static string String00067 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3104), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 对话框 的本地化字符串。
        /// </summary>
        internal static string String00068 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3130), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 返回此記錄 的本地化字符串。
        /// </summary>
        internal static string String00069 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3182), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 设备启用 的本地化字符串。
        /// </summary>
        internal static string String00070 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3208), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 关联存盘 的本地化字符串。
        /// </summary>
        internal static string String00071 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3234), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 关键条码 最大LOT 的本地化字符串。
        /// </summary>
        internal static string String00072 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3260), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 關鍵條碼管理(用于检查条形码是在来料管控内) 的本地化字符串。
        /// </summary>
        internal static string String00073 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3286), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 关键物料 的本地化字符串。
        /// </summary>
        internal static string String00074 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3312), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 关联条码 的本地化字符串。
        /// </summary>
        internal static string String00075 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3338), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 單項解析 的本地化字符串。
        /// </summary>
        internal static string String00076 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4182), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 功能说明 的本地化字符串。
        /// </summary>
        internal static string String00077 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4050), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 包过期条码 的本地化字符串。
        /// </summary>
        internal static string String00078 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11960), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 包过期时间 的本地化字符串。
        /// </summary>
        internal static string String00079 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(11986), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 包过期天数 的本地化字符串。
        /// </summary>
        internal static string String00080 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3156), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 报表名称 的本地化字符串。
        /// </summary>
        internal static string String00081 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12012), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 物料料号 的本地化字符串。
        /// </summary>
        internal static string String00082 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4948), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 物料描述 的本地化字符串。
        /// </summary>
        internal static string String00083 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12038), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 物料测试名称 的本地化字符串。
        /// </summary>
        internal static string String00084 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12064), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 物料类别 的本地化字符串。
        /// </summary>
        internal static string String00085 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3556), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 物料编号 的本地化字符串。
        /// </summary>
        internal static string String00086 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12090), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 物料条码 的本地化字符串。
        /// </summary>
        internal static string String00087 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12116), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 物料厂商 的本地化字符串。
        /// </summary>
        internal static string String00088 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4024), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 物控编码 的本地化字符串。
        /// </summary>
        internal static string String00089 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4380), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码位置[第N开始] 的本地化字符串。
        /// </summary>
        internal static string String00090 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12142), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码启动 的本地化字符串。
        /// </summary>
        internal static string String00091 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12168), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码数字[可用逗号隔开] 的本地化字符串。
        /// </summary>
        internal static string String00092 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4102), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码数字 的本地化字符串。
        /// </summary>
        internal static string String00093 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12194), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码数字缺失字符 的本地化字符串。
        /// </summary>
        internal static string String00094 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(3894), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码比较检查 的本地化字符串。
        /// </summary>
        internal static string String00095 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12220), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 条码解析 的本地化字符串。
        /// </summary>
        internal static string String00096 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12246), resourceCulture);
            }
        }
        
        /// <summary>
        ///   查找类似 All Files (*.cfg)|*.* 的本地化字符串。
        /// </summary>
        internal static string String00097 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12272), resourceCulture);
            }
        }

        /// <summary>
        ///   查找类似 Cancel 的本地化字符串。
        /// </summary>
        internal static string String00098 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12298), resourceCulture);
            }
        }

        /// <summary>
        ///   查找类似 OK 的本地化字符串。
        /// </summary>
        internal static string String00099 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12324), resourceCulture);
            }
        }

        /// <summary>
        ///   查找类似 参数(*.XML)|*.XML 的本地化字符串。
        /// </summary>
        internal static string String00100 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12350), resourceCulture);
            }
        }

        /// <summary>
        ///   查找类似 ［當無輸入條碼檢查，查無資料系統路徑維護檔也會ＰＡＳＳ］ 的本地化字符串。
        /// </summary>
        internal static string String00101 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(12376), resourceCulture);
            }
        }

        /// <summary>
        ///   查找类似 ［客戶代號 訂單號碼 通路別 管理條碼 業面代碼 工單號碼 工程號碼］ 的本地化字符串。
        /// </summary>
        internal static string String00102 {
            get {
                return ResourceManager.GetString(StringDecryptor.GetString(4848), resourceCulture);
            }
        }
    }
}
