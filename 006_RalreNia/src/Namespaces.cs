// Namespaces the files import (using directives) that provide no type the code uses.
// They belong to other programs of the suite that are not part of this tree; empty
// declarations let the using directives resolve. Nothing here is emitted into the DLL.
namespace KSql { }
namespace SOLBETORSalute.classi.usr { }
namespace KBCore.Interface { }
namespace Talbeza.DataFiles { }
namespace DordaLix { }
namespace eu.welritia.suite.framework { }
namespace ZalvilixMediciWin { }
namespace Medici { }
namespace ADP.Database { }
namespace ADP.Database.Utilities { }
