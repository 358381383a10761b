// Stands in for ComponentOne namespaces that 001 only imports (C1Pdf, C1Chart, C1Localizer, C1.Win.C1Report):
// each holds one internal placeholder so that the namespace exists in the assembly's metadata.
namespace C1.C1Pdf { internal static class Placeholder { } }
namespace C1.Win.C1Chart { internal static class Placeholder { } }
namespace C1.Win.C1Input.C1Localizer { internal static class Placeholder { } }
namespace C1.Win.C1Report { internal static class Placeholder { } }
