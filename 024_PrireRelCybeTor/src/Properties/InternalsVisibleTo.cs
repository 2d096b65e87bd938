// The web schemas (013) read this assembly's internal resources.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PrireRel.CybeTor.WebSchema")]
// The tests (tests/PrireRel.CybeTor.Tests) check the journal status items and the SCOR helper.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PrireRel.CybeTor.Tests")]
// The first commit's tests (010) read the dynamic schema's question fields.
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PrireRel.CybeTor.UnitTest")]
