/*
 * Gives the program a console-style application object by deriving from Visual Basic's
 * ConsoleApplicationBase; the constructor only calls the base.
 */
namespace obvavio.My
{
    [global::System.ComponentModel.EditorBrowsable((global::System.ComponentModel.EditorBrowsableState)global::System.ComponentModel.EditorBrowsableState.Never)]
    [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "10.0.0.0")]
    internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase
    {
        public MyApplication()
            : base()
        {
        }
    }
}
