using System.Globalization;
using System.Resources;

[System.Diagnostics.DebuggerNonUserCode]
[System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")]
internal sealed class StringResources
{
    private static ResourceManager resourceManager;
    private static CultureInfo resourceCulture;

    internal StringResources()
    {
    }
}
