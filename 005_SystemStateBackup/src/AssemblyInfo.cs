using System;

// General Information
[assembly: System.Reflection.AssemblyProduct("Keeper")]

// Version information
[assembly: System.Reflection.AssemblyVersion("1.5.0.0")]
[assembly: System.Reflection.AssemblyInformationalVersion("1.5")]
