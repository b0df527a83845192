// Stand-in for Microsoft.JScript (absent from Mono): Eval.JScriptEvaluate evaluates the JavaScript
// expression it is given, with the NuGet package Jint.
namespace Microsoft.JScript.Vsa
{
    public class VsaEngine
    {
        internal readonly Jint.Engine Engine = new Jint.Engine();
        public static VsaEngine CreateEngine() { return new VsaEngine(); }
    }
}

namespace Microsoft.JScript
{
    public class Eval
    {
        /// <summary>The value of the expression: a number as double, text as string, true/false as bool.</summary>
        public static object JScriptEvaluate(object source, Vsa.VsaEngine engine)
        {
            return (engine ?? Vsa.VsaEngine.CreateEngine()).Engine.Evaluate(System.Convert.ToString(source)).ToObject();
        }
    }
}
