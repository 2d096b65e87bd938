// The web schemas (013) read this assembly's internal resources.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PrireRel.CybeTor.WebSchema")]
