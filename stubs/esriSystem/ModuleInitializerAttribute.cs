// Stand-in for .NET's module initializer attribute, which net48 lacks: the C# compiler runs a method that carries it
// when its assembly loads (the COM class factory's registrations). Compiled into 031, 025 and 019.
namespace System.Runtime.CompilerServices
{
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    internal sealed class ModuleInitializerAttribute : Attribute { }
}
