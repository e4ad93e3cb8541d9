' Stand-in for Telerik Reporting (Telerik.Reporting.dll): assembly attributes.
' The web viewer stand-in renders through the processing kept Friend here.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Telerik.ReportViewer.WebForms")>
