' JSON and MetroSet UI imports for an empty form class.
Imports MetroSet_UI
Imports MetroSet_UI.Enums
Imports MetroSet_UI.Native
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class EditKifufhituch


End Class
