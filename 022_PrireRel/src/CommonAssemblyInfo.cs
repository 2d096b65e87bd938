using System.Reflection;


[assembly: AssemblyProduct("PrireRel")]
[assembly: AssemblyVersion("3.29.174.0")]
[assembly: AssemblyFileVersion("3.29.174.0")]
