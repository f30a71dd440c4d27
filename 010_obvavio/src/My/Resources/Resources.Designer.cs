namespace obvavio.My.Resources
{
    /// <summary>
    /// The tray icons of Resources.resx (blank placeholders, one plain colour each).
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (object.ReferenceEquals(resourceMan, null))
                {
                    resourceMan = new global::System.Resources.ResourceManager("obvavio.My.Resources.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static global::System.Drawing.Icon solvirio_notification_ko
        {
            get { return (global::System.Drawing.Icon)ResourceManager.GetObject("solvirio_notification_ko"); }
        }

        internal static global::System.Drawing.Icon solvirio_notification_ok
        {
            get { return (global::System.Drawing.Icon)ResourceManager.GetObject("solvirio_notification_ok"); }
        }

        internal static global::System.Drawing.Icon solvirio_notification_config_1
        {
            get { return (global::System.Drawing.Icon)ResourceManager.GetObject("solvirio_notification_config_1"); }
        }
    }
}
