namespace obvavio.My
{
    /// <summary>
    /// The My module that VB generates and the C# conversion dropped: the user and the computer.
    /// </summary>
    internal static class MyProject
    {
        internal static readonly global::Microsoft.VisualBasic.ApplicationServices.User User = new global::Microsoft.VisualBasic.ApplicationServices.User();
        internal static readonly MyComputer Computer = new MyComputer();
    }
}
