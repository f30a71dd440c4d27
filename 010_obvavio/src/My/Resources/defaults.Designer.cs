namespace obvavio.My.Resources
{
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    internal class defaults
    {
        private static global::System.Resources.ResourceManager resourceMan;
        private static global::System.Globalization.CultureInfo resourceCulture;
        [global::System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal defaults()
        {
        }
        
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("obvavio.defaults", typeof(defaults).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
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
        
        internal static string notify1
        {
            get
            {
                return ResourceManager.GetString("notify1", resourceCulture);
            }
        }
        
        internal static string notify10
        {
            get
            {
                return ResourceManager.GetString("notify10", resourceCulture);
            }
        }
        
        internal static string notify11
        {
            get
            {
                return ResourceManager.GetString("notify11", resourceCulture);
            }
        }
        
        internal static string notify12
        {
            get
            {
                return ResourceManager.GetString("notify12", resourceCulture);
            }
        }
        
        internal static string notify13
        {
            get
            {
                return ResourceManager.GetString("notify13", resourceCulture);
            }
        }
        
        internal static string notify2
        {
            get
            {
                return ResourceManager.GetString("notify2", resourceCulture);
            }
        }
        
        internal static string notify3
        {
            get
            {
                return ResourceManager.GetString("notify3", resourceCulture);
            }
        }
        
        internal static string notify4
        {
            get
            {
                return ResourceManager.GetString("notify4", resourceCulture);
            }
        }
        
        internal static string notify5
        {
            get
            {
                return ResourceManager.GetString("notify5", resourceCulture);
            }
        }
        
        internal static string notify6
        {
            get
            {
                return ResourceManager.GetString("notify6", resourceCulture);
            }
        }
        
        internal static string notify7
        {
            get
            {
                return ResourceManager.GetString("notify7", resourceCulture);
            }
        }
        
        internal static string notify8
        {
            get
            {
                return ResourceManager.GetString("notify8", resourceCulture);
            }
        }
        
        internal static string notify9
        {
            get
            {
                return ResourceManager.GetString("notify9", resourceCulture);
            }
        }
    }
}
