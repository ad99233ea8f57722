' Turns a scene JSON string into a Scene model and, along the way, generates dimension lines and
' bend segments that the JSON does not store. LoadFromJson parses the text with
' JavaScriptSerializer into nested dictionaries and arrays and reads them through the tolerant
' readers at the end of the module. For each mesh, double mesh or column object it then calls a
' geometry helper that appends DimensionDef entries, and for bent meshes extra objects, to the
' same Scene. Style keys those helpers name are created on demand by EnsureStyle, which never
' overwrites a key already present. Mesh cores are snapped to whole spacing multiples before their
' dimensions are built, so the order parse, normalize, dimension matters.
' UpdateRebarDoubleMeshCntFields is a separate pass over raw JSON that writes computed cnt counts
' back into double-mesh entries.
Imports System.Globalization
Imports System.Web.Script.Serialization
Imports RebarSketchControl.Model
Imports RebarSketchControl.Geometry

Namespace Json
''' <summary>
''' Holds no fields, so loads of different scenes share no module state; only the enum,
''' LoadFromJson, the NormalizeMeshCoreToSpacing overloads and UpdateRebarDoubleMeshCntFields are
''' public.
''' </summary>
Public Module SceneJson

    ''' <summary>
    ''' Tells NormalizeMeshCoreToSpacing why it is being called; both defined values lead to the
    ''' same snapping, and any other integer cast to this type makes that call do nothing.
    ''' </summary>
    Public Enum NormalizeReason
        ''' <summary>
        ''' Passed by LoadFromJson for every rebarmesh and rebarmeshbend object right after its
        ''' spacing has been read.
        ''' </summary>
        InitialLoad = 0
        CoreOrTotalChanged = 1   ' רק כשמשנים ליבה או סה״כ
    End Enum


    '' ========================================================
    '' 2) API ראשי: טעינה ושמירה (אין API צבע)
    '' ========================================================
    Public Function LoadFromJson(json As String, Optional ByRef camera As CameraJson = Nothing) As Scene
        ' A null string is rejected up front; text that is not valid JSON makes
        ' JavaScriptSerializer.Deserialize throw, so callers must handle that exception
        ' themselves.
        If json Is Nothing Then Throw New ArgumentNullException(NameOf(json))

        Dim ser As New JavaScriptSerializer()
        ' Lifts the serializer's default length cap so large scenes with many objects and points
        ' can still be read.
        ser.MaxJsonLength = Integer.MaxValue

        ' Safe typed deserialization
        Dim root = ser.Deserialize(Of Dictionary(Of String, Object))(json)

        Dim scene As New Scene()
        ' Called before the styles block, so any key it fills can still be replaced by a style of
        ' the same name read from the JSON.
        scene.EnsureDefaultStyles()

        ' Reused as the out parameter of every TryGetValue on the root dictionary; each block
        ' reads it immediately after its own lookup, before the next lookup overwrites it.
        Dim v As Object = Nothing

        ' Scene meta
        If root.TryGetValue("units", v) Then scene.Units = SafeStr(v, scene.Units)

        ' View angles (scene-level, not camera)
        If root.TryGetValue("view", v) Then
            ' A view value that is missing or not numeric keeps the Scene's current number, e.g. a
            ' string "abc" for xAxisDeg leaves XAxisDeg unchanged.
            Dim view = TryCast(v, Dictionary(Of String, Object))
            If view IsNot Nothing Then
                Dim v2 As Object = Nothing
                If view.TryGetValue("xAxisDeg", v2) Then scene.View.XAxisDeg = SafeDbl(v2, scene.View.XAxisDeg)
                If view.TryGetValue("yAxisDeg", v2) Then scene.View.YAxisDeg = SafeDbl(v2, scene.View.YAxisDeg)
            End If
        End If

        ' Camera (if present, returned through the camera argument)
        If root.TryGetValue("camera", v) Then
            ' The camera argument is only assigned when a camera object is present; otherwise
            ' whatever the caller passed in stays, which for the default Optional argument is
            ' Nothing.
            Dim c = TryCast(v, Dictionary(Of String, Object))
            If c IsNot Nothing Then
                Dim cam As New CameraJson()
                Dim vv As Object = Nothing
                ' Each field is parsed as a Double and then narrowed with CSng; an unparseable
                ' value keeps the CameraJson default for that field.
                If c.TryGetValue("rotX", vv) Then cam.RotX = CSng(SafeDbl(vv, cam.RotX))
                If c.TryGetValue("rotY", vv) Then cam.RotY = CSng(SafeDbl(vv, cam.RotY))
                If c.TryGetValue("rotZ", vv) Then cam.RotZ = CSng(SafeDbl(vv, cam.RotZ))
                If c.TryGetValue("pixelsPerUnit", vv) Then cam.PixelsPerUnit = CSng(SafeDbl(vv, cam.PixelsPerUnit))
                If c.TryGetValue("zoom", vv) Then cam.Zoom = CSng(SafeDbl(vv, cam.Zoom))
                If c.TryGetValue("pan", vv) Then
                    ' pan must be an array with at least two entries; a one-element array or an
                    ' object leaves PanX and PanY at their defaults while the rest of the camera
                    ' is still returned.
                    Dim arr = AsObjectArray(vv)
                    If arr IsNot Nothing AndAlso arr.Length >= 2 Then
                        cam.PanX = CSng(SafeDbl(arr(0), cam.PanX))
                        cam.PanY = CSng(SafeDbl(arr(1), cam.PanY))
                    End If
                End If
                camera = cam
            End If
        End If

        ' Styles
        If root.TryGetValue("styles", v) Then
            Dim dict = TryCast(v, Dictionary(Of String, Object))
            If dict IsNot Nothing Then
                ' Each entry replaces whatever is stored at its key, so a saved style wins over
                ' anything already there; fields it omits take StyleDef's defaults, not the
                ' previous style's values. Entries that are not objects are skipped without error.
                For Each kv In dict
                    Dim o = TryCast(kv.Value, Dictionary(Of String, Object))
                    If o IsNot Nothing Then
                        Dim st As New StyleDef()
                        Dim vv As Object = Nothing
                        If o.TryGetValue("color", vv) Then st.ColorHtml = SafeStr(vv, st.ColorHtml)
                        If o.TryGetValue("thicknessPx", vv) Then st.ThicknessPx = CSng(SafeDbl(vv, st.ThicknessPx))
                        If o.TryGetValue("textSizePx", vv) Then st.TextSizePx = CSng(SafeDbl(vv, st.TextSizePx))
                        scene.Styles(kv.Key) = st
                    End If
                Next
            End If
        End If

        ' Ensure all dimension-related style keys exist (supports older saved scenes/templates).
        EnsureStyle(scene, "dimCC_A1", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_A2", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_A3", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_A01", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_A02", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_A03", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_A04", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_A05", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_TotalBar", "dim", "#808080")
        EnsureStyle(scene, "dimCC_StartAt", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_Psia", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_Top", "dim", "#1E88E5")
        EnsureStyle(scene, "dimCC_ShapesZone", "dim", "#1E88E5")

        ' Objects
        If root.TryGetValue("objects", v) Then
            Dim arrObj = AsObjectArray(v)
            If arrObj IsNot Nothing Then
                For Each o In arrObj
                    Dim od = TryCast(o, Dictionary(Of String, Object))
                    ' Entries that are not JSON objects are skipped; type strings that match no
                    ' case fall through the Select Case and are dropped without error.
                    If od Is Nothing Then Continue For

                    ' The type is compared in lower case, so "RebarMesh" and "rebarmesh" are
                    ' treated alike; a missing type yields an empty string that matches no case.
                    Dim typ = SafeStr(GetValue(od, "type"), "").ToLowerInvariant()
                    Select Case typ
                        Case "polyline3d"
                            Dim poly As New Polyline3D()
                            ' A missing id gets a fresh GUID in its 32-digit "N" form, so loading
                            ' the same file twice yields different ids for objects saved without
                            ' one.
                            poly.Id = SafeStr(GetValue(od, "id"), Guid.NewGuid().ToString("N"))
                            poly.Style = SafeStr(GetValue(od, "style"), "barDefault")
                            Dim pts = AsObjectArray(GetValue(od, "points"))
                            If pts IsNot Nothing Then
                                ' Every entry produces a point: a malformed one becomes (0,0,0)
                                ' through ParseVec3 instead of being skipped, so point positions
                                ' in the list match their positions in the JSON array.
                                For Each p In pts
                                    poly.Points.Add(ParseVec3(p))
                                Next
                            End If
                            scene.Objects.Add(poly)

                        Case "rebarmesh", "rebarmeshbend"
                            ' Both mesh types build a plain RebarMesh; rebarmeshbend differs only
                            ' in the bend values read from entries 5 to 8 of xParts and yParts and
                            ' in the bend object added after the mesh.
                            Dim m As New RebarMesh()
                            m.Id = SafeStr(GetValue(od, "id"), Guid.NewGuid().ToString("N"))
                            m.Style = SafeStr(GetValue(od, "style"), "barDefault")

                            Dim vo = GetValue(od, "origin")
                            If vo IsNot Nothing Then m.Origin = ParseVec3(vo)

                            ' size needs at least two numbers; extra entries are ignored and a
                            ' shorter array leaves SizeX and SizeY at their defaults.
                            Dim jSize As Object = AsObjectArray(GetValue(od, "size"))
                            If jSize IsNot Nothing AndAlso CType(jSize, Array).Length >= 2 Then
                                m.SizeX = SafeDbl(CType(jSize, Array).GetValue(0), m.SizeX)
                                m.SizeY = SafeDbl(CType(jSize, Array).GetValue(1), m.SizeY)
                            End If

                            Dim jxP As Object = AsObjectArray(GetValue(od, "xParts"))
                            ' With fewer than five entries none of the X fields is touched, so a
                            ' partial array is never half-applied; each present entry that fails
                            ' to parse keeps its own default.
                            If jxP IsNot Nothing AndAlso CType(jxP, Array).Length >= 5 Then
                                m.X1 = SafeDbl(CType(jxP, Array).GetValue(0), m.X1)
                                m.X2 = SafeDbl(CType(jxP, Array).GetValue(1), m.X2)
                                m.X3 = SafeDbl(CType(jxP, Array).GetValue(2), m.X3)
                                m.XDiaMm = SafeDbl(CType(jxP, Array).GetValue(3), m.XDiaMm)
                                m.XColorHtml = SafeStr(CType(jxP, Array).GetValue(4), m.XColorHtml)
                            End If

                            Dim jyP As Object = AsObjectArray(GetValue(od, "yParts"))
                            If jyP IsNot Nothing AndAlso CType(jyP, Array).Length >= 5 Then
                                m.Y1 = SafeDbl(CType(jyP, Array).GetValue(0), m.Y1)
                                m.Y2 = SafeDbl(CType(jyP, Array).GetValue(1), m.Y2)
                                m.Y3 = SafeDbl(CType(jyP, Array).GetValue(2), m.Y3)
                                m.YDiaMm = SafeDbl(CType(jyP, Array).GetValue(3), m.YDiaMm)
                                m.YColorHtml = SafeStr(CType(jyP, Array).GetValue(4), m.YColorHtml)
                            End If

                            ' ===== rebarmeshbend: חילוץ פרטי כיפוף =====
                            Dim isBend As Boolean = String.Equals(typ, "rebarmeshbend", StringComparison.OrdinalIgnoreCase)
                            ' All eight bend values start at zero, which is also what a plain
                            ' rebarmesh passes on; they change only for rebarmeshbend with nine or
                            ' more entries in the matching parts array.
                            Dim bendXR_Deg As Double = 0, bendXR_Len As Double = 0
                            Dim bendXL_Deg As Double = 0, bendXL_Len As Double = 0
                            Dim bendYR_Deg As Double = 0, bendYR_Len As Double = 0
                            Dim bendYL_Deg As Double = 0, bendYL_Len As Double = 0

                            If isBend Then
                                ' xParts: [x1, x2, x3, diamm, color, xR_deg, xR_len, xL_deg, xL_len]
                                If jxP IsNot Nothing AndAlso CType(jxP, Array).Length >= 9 Then
                                    bendXR_Deg = SafeDbl(CType(jxP, Array).GetValue(5), 0.0)
                                    bendXR_Len = SafeDbl(CType(jxP, Array).GetValue(6), 0.0)
                                    bendXL_Deg = SafeDbl(CType(jxP, Array).GetValue(7), 0.0)
                                    bendXL_Len = SafeDbl(CType(jxP, Array).GetValue(8), 0.0)
                                End If
                                ' yParts: [y1, y2, y3, diamm, color, yR_deg, yR_len, yL_deg, yL_len]
                                If jyP IsNot Nothing AndAlso CType(jyP, Array).Length >= 9 Then
                                    bendYR_Deg = SafeDbl(CType(jyP, Array).GetValue(5), 0.0)
                                    bendYR_Len = SafeDbl(CType(jyP, Array).GetValue(6), 0.0)
                                    bendYL_Deg = SafeDbl(CType(jyP, Array).GetValue(7), 0.0)
                                    bendYL_Len = SafeDbl(CType(jyP, Array).GetValue(8), 0.0)
                                End If

                                ' ✅ הקשחה: אם קיימים "length" אבל חסרה "degree" (או להיפך) – נוריד את ה-bend הזה.
                                If bendXR_Deg = 0 OrElse bendXR_Len = 0 Then
                                    bendXR_Deg = 0 : bendXR_Len = 0
                                End If
                                If bendXL_Deg = 0 OrElse bendXL_Len = 0 Then
                                    bendXL_Deg = 0 : bendXL_Len = 0
                                End If
                                If bendYR_Deg = 0 OrElse bendYR_Len = 0 Then
                                    bendYR_Deg = 0 : bendYR_Len = 0
                                End If
                                If bendYL_Deg = 0 OrElse bendYL_Len = 0 Then
                                    bendYL_Deg = 0 : bendYL_Len = 0
                                End If

                            End If

                            ' spacing: [spacingX_mm, spacingY_mm]
                            Dim jSp As Object = AsObjectArray(GetValue(od, "spacing"))
                            ' Spacing is read before normalization because
                            ' NormalizeMeshCoreToSpacing snaps the core to these values; a missing
                            ' or short array leaves the RebarMesh default spacing in place.
                            If jSp IsNot Nothing AndAlso CType(jSp, Array).Length >= 2 Then
                                m.SpacingX = SafeDbl(CType(jSp, Array).GetValue(0), m.SpacingX)
                                m.SpacingY = SafeDbl(CType(jSp, Array).GetValue(1), m.SpacingY)
                            End If

                            ' Moves the fractional remainder of X2 and Y2 into the side parts
                            ' before any dimension or strand is built, so everything below sees
                            ' the snapped core. Example: X1 50, X2 215, X3 50 with SpacingX 20
                            ' becomes X1 57.5, X2 200, X3 57.5, total still 315.
                            NormalizeMeshCoreToSpacing(m, NormalizeReason.InitialLoad)


                            ' The mesh is added before its bend object, so in scene.Objects a
                            ' BendSegmentsObject, when created, follows its mesh.
                            scene.Objects.Add(m)

                            ' קווי פרישה וחץ כיפוף
                            If isBend Then
                                ' Bend segments are added even when autoDimensions is false, since
                                ' the Continue For below only skips the dimension step.
                                AddMeshBendPolylinesAndDims(scene, m,
                                                            bendXR_Deg, bendXR_Len, bendXL_Deg, bendXL_Len,
                                                            bendYR_Deg, bendYR_Len, bendYL_Deg, bendYL_Len)
                            End If

                            ' ===== auto dimensions on load
                            Dim autoDimsMesh As Object = GetValue(od, "autoDimensions")
                            ' Defaults to True, so dimensions are generated when the key is
                            ' absent. Boolean.TryParse sets its output to False on failure, so a
                            ' present but unparseable value such as "yes" or the number 1 turns
                            ' them off.
                            Dim autoDimsMeshEnabled As Boolean = True
                            If autoDimsMesh IsNot Nothing Then
                                Boolean.TryParse(SafeStr(autoDimsMesh, "true"), autoDimsMeshEnabled)
                            End If

                            If Not autoDimsMeshEnabled Then
                                ' Continue For here continues the outer objects loop, skipping the
                                ' dimension call for this mesh only; the mesh and any bend object
                                ' are already in the scene.
                                Continue For
                            End If

                            If isBend Then
                                ' Bend values are forwarded only for rebarmeshbend; a plain
                                ' rebarmesh passes zeros, so the bend flag inside
                                ' AddMeshAutoDimensions is False.
                                AddMeshAutoDimensions(scene, m,
                                                    bendXR_Deg, bendXR_Len, bendXL_Deg, bendXL_Len,
                                                    bendYR_Deg, bendYR_Len, bendYL_Deg, bendYL_Len)
                            Else
                                ' כדי לשמור על יושר/מרכוז בגיאומטריה גם ב-rebarmesh
                                AddMeshAutoDimensions(scene, m,
                                                    0, 0, 0, 0,
                                                    0, 0, 0, 0)
                            End If


                        Case "rebardoublemesh"
                            Dim dm As New RebarDoubleMesh()
                            dm.Id = SafeStr(GetValue(od, "id"), Guid.NewGuid().ToString("N"))
                            dm.Style = SafeStr(GetValue(od, "style"), "barDefault")
                            ' Read before the other fields but acted on only after the object is
                            ' added, with the same rule as the mesh case: True when absent, False
                            ' when present but unparseable.
                            Dim dmAutoDim As Object = GetValue(od, "autoDimensions")
                            Dim dmAutoDimEnabled As Boolean = True
                            If dmAutoDim IsNot Nothing Then
                                Boolean.TryParse(SafeStr(dmAutoDim, "true"), dmAutoDimEnabled)
                            End If

                            Dim dmOrigin = GetValue(od, "origin")
                            If dmOrigin IsNot Nothing Then dm.Origin = ParseVec3(dmOrigin)

                            ' A missing or non-object shape leaves every shape field at its
                            ' RebarDoubleMesh default; inside it each key falls back on its own,
                            ' and qtw is parsed as a number then passed through CInt, so 3.6
                            ' becomes 4.
                            Dim dmShape = TryCast(GetValue(od, "shape"), Dictionary(Of String, Object))
                            If dmShape IsNot Nothing Then
                                dm.A01 = SafeDbl(GetValue(dmShape, "A01"), dm.A01)
                                dm.A02 = SafeDbl(GetValue(dmShape, "A02"), dm.A02)
                                dm.A03 = SafeDbl(GetValue(dmShape, "A03"), dm.A03)
                                dm.A04 = SafeDbl(GetValue(dmShape, "A04"), dm.A04)
                                dm.A05 = SafeDbl(GetValue(dmShape, "A05"), dm.A05)
                                dm.ShapeKoterMm = SafeDbl(GetValue(dmShape, "koter"), dm.ShapeKoterMm)
                                dm.H1 = SafeDbl(GetValue(dmShape, "h1"), dm.H1)
                                dm.H2 = SafeDbl(GetValue(dmShape, "h2"), dm.H2)
                                dm.ShapeColor = SafeStr(GetValue(dmShape, "color"), dm.ShapeColor)
                                dm.KozU = SafeDbl(GetValue(dmShape, "kozU"), dm.KozU)
                                dm.KozD = SafeDbl(GetValue(dmShape, "kozD"), dm.KozD)
                                dm.ShapePsia = SafeDbl(GetValue(dmShape, "psia"), dm.ShapePsia)
                                dm.ShapeQtw = CInt(SafeDbl(GetValue(dmShape, "qtw"), dm.ShapeQtw))
                            End If

                            ' meshSections is the current key, meshSection is legacy - we only read it to support older saved scenes.
                            Dim meshSectionsJson = AsObjectArray(GetValue(od, "meshSections"))
                            If meshSectionsJson Is Nothing Then
                                Dim meshSectionJson = TryCast(GetValue(od, "meshSection"), Dictionary(Of String, Object))
                                If meshSectionJson IsNot Nothing Then
                                    meshSectionsJson = New Object() {meshSectionJson}
                                End If
                            End If
                            If meshSectionsJson IsNot Nothing Then
                                ' Sections are appended in JSON order; AddDoubleMeshAutoDimensions
                                ' relies on that order for row offsets and uses the first section
                                ' of a given name when computing counts.
                                For Each sectionObj In meshSectionsJson
                                    Dim sectionJson = TryCast(sectionObj, Dictionary(Of String, Object))
                                    If sectionJson Is Nothing Then Continue For
                                    Dim sec As New RebarDoubleMesh.MeshSectionDef()
                                    ' A missing section name becomes an empty string; such a
                                    ' section is still stored in MeshSections, but
                                    ' AddDoubleMeshAutoDimensions skips it when drawing rows.
                                    sec.Section = SafeStr(GetValue(sectionJson, "section"), "")
                                    sec.InsideKoz = SafeDbl(GetValue(sectionJson, "inside_koz"), sec.InsideKoz)
                                    sec.OutsideKoz = SafeDbl(GetValue(sectionJson, "outside_koz"), sec.OutsideKoz)
                                    sec.Psia = SafeDbl(GetValue(sectionJson, "psia"), sec.Psia)
                                    sec.Lngth = SafeDbl(GetValue(sectionJson, "lngth"), sec.Lngth)
                                    sec.KoterMm = SafeDbl(GetValue(sectionJson, "koter"), sec.KoterMm)
                                    sec.Color = SafeStr(GetValue(sectionJson, "color"), sec.Color)
                                    dm.MeshSections.Add(sec)
                                Next
                            End If

                            ' As in the mesh case, the object is added before the autoDimensions
                            ' check, so turning dimensions off never drops the object itself.
                            scene.Objects.Add(dm)

                            ' ===== auto dimensions on load
                            If Not dmAutoDimEnabled Then
                                Continue For
                            End If

                            ' Creates its dimDM_ styles on first use, so a scene with no double
                            ' mesh gets none of those keys from this module.
                            AddDoubleMeshAutoDimensions(scene, dm)


                        ' Three type strings load into the same ConColumn model; nothing
                        ' distinguishes them after loading.
                        Case "concolumn", "shapedrivenbar", "concolumnshapes"
                            Dim cc As New ConColumn()
                            cc.Id = SafeStr(GetValue(od, "id"), Guid.NewGuid().ToString("N"))
                            cc.Style = SafeStr(GetValue(od, "style"), "barDefault")

                            Dim ccOrigin = GetValue(od, "origin")
                            If ccOrigin IsNot Nothing Then cc.Origin = ParseVec3(ccOrigin)

                            ' bars.length, bars.koter and bars.qtw each fall back to the ConColumn
                            ' default independently; qtw is parsed as a double and then passed
                            ' through CInt.
                            Dim barsJson = TryCast(GetValue(od, "bars"), Dictionary(Of String, Object))
                            If barsJson IsNot Nothing Then
                                cc.BarsLength = SafeDbl(GetValue(barsJson, "length"), cc.BarsLength)
                                cc.BarsDiaMm = SafeDbl(GetValue(barsJson, "koter"), cc.BarsDiaMm)
                                ' Backward compatibility: old scene files may not include bars.qtw,
                                ' in which case we keep the default BarsCount from ConColumn.
                                cc.BarsCount = CInt(SafeDbl(GetValue(barsJson, "qtw"), cc.BarsCount))
                            End If

                            Dim shapeJson = TryCast(GetValue(od, "shape"), Dictionary(Of String, Object))
                            If shapeJson IsNot Nothing Then
                                ' shapetype is stored as written; BuildConColumnPolygon and
                                ' AddConColumnDimensions trim and lowercase it, so " Square " and
                                ' "square" give the same outline.
                                cc.ShapeType = SafeStr(GetValue(shapeJson, "shapetype"), cc.ShapeType)
                                cc.ShapeDiaMm = SafeDbl(GetValue(shapeJson, "koter"), cc.ShapeDiaMm)
                                ' Backward compatibility: older files may not include shape.startat/shape.psia,
                                ' so we keep the defaults from ConColumn.
                                cc.StartAt = SafeDbl(GetValue(shapeJson, "startat"), cc.StartAt)
                                cc.Spacing = SafeDbl(GetValue(shapeJson, "psia"), cc.Spacing)

                                ' Preferred format (new): shape.parms = [a1, a2, ...]
                                ' Backward compatibility (old): shape.a1..shape.a5
                                Dim parmsArray = AsObjectArray(GetValue(shapeJson, "parms"))
                                ' A non-empty parms array takes precedence and the a1..a5 keys are
                                ' then ignored entirely; with, say, two entries only A1 and A2
                                ' change and A3 to A5 keep their defaults. An empty array falls
                                ' through to the a1..a5 keys.
                                If parmsArray IsNot Nothing AndAlso parmsArray.Length > 0 Then
                                    cc.A1 = SafeDbl(parmsArray(0), cc.A1)
                                    If parmsArray.Length > 1 Then cc.A2 = SafeDbl(parmsArray(1), cc.A2)
                                    If parmsArray.Length > 2 Then cc.A3 = SafeDbl(parmsArray(2), cc.A3)
                                    If parmsArray.Length > 3 Then cc.A4 = SafeDbl(parmsArray(3), cc.A4)
                                    If parmsArray.Length > 4 Then cc.A5 = SafeDbl(parmsArray(4), cc.A5)
                                Else
                                    cc.A1 = SafeDbl(GetValue(shapeJson, "a1"), cc.A1)
                                    cc.A2 = SafeDbl(GetValue(shapeJson, "a2"), cc.A2)
                                    cc.A3 = SafeDbl(GetValue(shapeJson, "a3"), cc.A3)
                                    cc.A4 = SafeDbl(GetValue(shapeJson, "a4"), cc.A4)
                                    cc.A5 = SafeDbl(GetValue(shapeJson, "a5"), cc.A5)
                                End If
                            End If

                            ' Columns always get their dimensions: unlike the mesh types, no
                            ' autoDimensions flag is read here.
                            scene.Objects.Add(cc)

                            ' ===== auto dimensions on load
                            AddConColumnDimensions(scene, cc)

                    End Select
                Next
            End If
        End If

        ' Dimensions
        If root.TryGetValue("dimensions", v) Then
            Dim arrD = AsObjectArray(v)
            If arrD IsNot Nothing Then
                For Each dOb In arrD
                    Dim dd = TryCast(dOb, Dictionary(Of String, Object))
                    If dd Is Nothing Then Continue For
                    ' Missing fields default to type "linear", style "dim" and an empty label; an
                    ' absent from, to or offset keeps DimensionDef's own value, while a present
                    ' but malformed point becomes (0,0,0).
                    Dim def As New DimensionDef()
                    def.Type = SafeStr(GetValue(dd, "type"), "linear")
                    def.Style = SafeStr(GetValue(dd, "style"), "dim")
                    def.Label = SafeStr(GetValue(dd, "label"), "")

                    Dim jFrom = GetValue(dd, "from")
                    Dim jTo = GetValue(dd, "to")
                    Dim jOffset = GetValue(dd, "offset")
                    If jFrom IsNot Nothing Then def.FromPt = ParseVec3(jFrom)
                    If jTo IsNot Nothing Then def.ToPt = ParseVec3(jTo)
                    If jOffset IsNot Nothing Then def.Offset = ParseVec3(jOffset)

                    scene.Dimensions.Add(def)
                Next
            End If
        End If

        ' Called a second time after the saved styles and every auto-dimension helper have written
        ' to scene.Styles, so it runs against the final key set before the Scene is returned.
        scene.EnsureDefaultStyles()
        Return scene
    End Function


    ''' <summary>
    ''' Never overwrites: an existing key returns immediately, so colors and sizes from a saved file
    ''' or an earlier call win. Only thickness and text size are copied from the fallback style; the
    ''' color always comes from colorHtml.
    ''' </summary>
    Private Sub EnsureStyle(ByVal scene As Scene, ByVal key As String, ByVal fallbackKey As String, ByVal colorHtml As String)
        If scene Is Nothing OrElse scene.Styles Is Nothing Then Return
        If scene.Styles.ContainsKey(key) Then Return

        Dim base As StyleDef = Nothing
        If Not String.IsNullOrWhiteSpace(fallbackKey) AndAlso scene.Styles.ContainsKey(fallbackKey) Then
            base = scene.Styles(fallbackKey)
        End If

        Dim st As New StyleDef()
        If base IsNot Nothing Then
            st.ThicknessPx = base.ThicknessPx
            st.TextSizePx = base.TextSizePx
        End If
        ' Minimums only raise values. Example: with "dim" at thickness 1.5 and text 14, dimCC_A1
        ' gets 2.0 and 20, dimDM_A01 gets 1.5 and 18, and dimDM_H1 gets 2.5 and 18. Keys with
        ' neither prefix keep the copied or default sizes.
        If key IsNot Nothing AndAlso key.StartsWith("dimCC_", System.StringComparison.OrdinalIgnoreCase) Then
            If st.TextSizePx < 20.0F Then st.TextSizePx = 20.0F
            If st.ThicknessPx < 2.0F Then st.ThicknessPx = 2.0F
        End If
        If key IsNot Nothing AndAlso key.StartsWith("dimDM_", System.StringComparison.OrdinalIgnoreCase) Then
            ' Labels/angles must stay readable even when the shape is scaled up.
            If st.TextSizePx < 18.0F Then st.TextSizePx = 18.0F
            If st.ThicknessPx < 1.0F Then st.ThicknessPx = 1.0F
            ' H1/H2 angle dimensions are drawn heavier than generic dims.
            If String.Equals(key, "dimDM_H1", System.StringComparison.OrdinalIgnoreCase) OrElse
               String.Equals(key, "dimDM_H2", System.StringComparison.OrdinalIgnoreCase) Then
                If st.ThicknessPx < 2.5F Then st.ThicknessPx = 2.5F
            End If
        End If
        st.ColorHtml = colorHtml
        scene.Styles(key) = st
    End Sub

    ''' <summary>
    ''' Adds plan dimensions for the cross-section outline at height z + StartAt and a stack of
    ''' vertical dimensions beside the column, all placed from the outline BuildConColumnPolygon
    ''' builds around the column origin.
    ''' </summary>
    Private Sub AddConColumnDimensions(ByVal scene As Scene, ByVal cc As ConColumn)
        If scene Is Nothing OrElse cc Is Nothing Then Return

        Dim ox As Double = cc.Origin.X
        Dim oy As Double = cc.Origin.Y
        Dim z As Double = cc.Origin.Z
        Dim totalLen As Double = Math.Max(0.0, cc.BarsLength)
        Dim startAt As Double = Math.Max(0.0, cc.StartAt)
        ' A non-positive spacing falls back to 20, so the count and zone arithmetic below never
        ' divides by zero; a negative length or start is treated as zero.
        Dim step_mm As Double = If(cc.Spacing <= 0, 20.0, cc.Spacing)

        Dim poly = BuildConColumnPolygon(cc)
        ' BuildConColumnPolygon returns points centred on zero, so every dimension point below is
        ' shifted by ox and oy.
        If poly Is Nothing OrElse poly.Count < 3 Then Return

        ' Bounding box of the outline; it places the rectangle dimensions and the X position of
        ' the vertical stack.
        Dim minX As Double = Double.PositiveInfinity
        Dim maxX As Double = Double.NegativeInfinity
        Dim minY As Double = Double.PositiveInfinity
        Dim maxY As Double = Double.NegativeInfinity
        For Each p In poly
            If p.X < minX Then minX = p.X
            If p.X > maxX Then maxX = p.X
            If p.Y < minY Then minY = p.Y
            If p.Y > maxY Then maxY = p.Y
        Next

        Dim offOut As Double = 120.0
        ' Plan dimensions sit at the height where the first shape starts, not at the column base.
        Dim lenZ As Double = z + startAt
        Dim shapeType As String = If(cc.ShapeType, "").Trim().ToLowerInvariant()

        ' Square and rectangle get two dimensions from the box: the width along the bottom edge
        ' pushed 120 down in Y, and the height along the right edge pushed 120 right in X.
        If shapeType = "square" OrElse shapeType = "rectangle" Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(ox + minX, oy + minY, lenZ),
                .ToPt = New Vector3(ox + maxX, oy + minY, lenZ),
                .Offset = New Vector3(0, -offOut, 0),
                .Style = "dimCC_A1",
                .Label = FormatMm(Math.Abs(maxX - minX))
            })

            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(ox + maxX, oy + minY, lenZ),
                .ToPt = New Vector3(ox + maxX, oy + maxY, lenZ),
                .Offset = New Vector3(offOut, 0, 0),
                .Style = "dimCC_A2",
                .Label = FormatMm(Math.Abs(maxY - minY))
            })
        ElseIf shapeType = "triangle" AndAlso poly.Count = 3 Then
            ' Edges are dimensioned in vertex order A to B, B to C, C to A, each with its own
            ' style key. AddTriangleEdgeDim offsets along the left-hand normal, which for the
            ' counter-clockwise order produced when the third vertex has positive Y points toward
            ' the interior.
            AddTriangleEdgeDim(scene, poly(0), poly(1), ox, oy, lenZ, "dimCC_A1")
            AddTriangleEdgeDim(scene, poly(1), poly(2), ox, oy, lenZ, "dimCC_A2")
            AddTriangleEdgeDim(scene, poly(2), poly(0), ox, oy, lenZ, "dimCC_A3")
        ElseIf shapeType = "safsal" AndAlso poly.Count >= 6 Then
            ' Vertex centroid of the six points; it only decides which side of each edge a
            ' dimension is pushed to.
            Dim cx As Double = 0.0
            Dim cy As Double = 0.0
            For Each p In poly
                cx += p.X
                cy += p.Y
            Next
            cx /= poly.Count
            cy /= poly.Count

            Dim defaultOffsets As Double() = New Double() {180, 210, 180, 210, 260}
            Dim styleKeys As String() = New String() {"dimCC_A01", "dimCC_A02", "dimCC_A03", "dimCC_A04", "dimCC_A05"}

            ' Dimensions the five edges of the open six-point outline, p1 to p2 through p5 to p6;
            ' no closing edge back to the first point is drawn.
            For i As Integer = 0 To 4
                Dim p1 = poly(i)
                Dim p2 = poly(i + 1)
                Dim dx As Double = p2.X - p1.X
                Dim dy As Double = p2.Y - p1.Y
                Dim lenMm As Double = Math.Sqrt(dx * dx + dy * dy)
                If lenMm <= 0.0001 Then Continue For

                Dim nx As Double = -dy
                Dim ny As Double = dx
                Dim nlen As Double = Math.Sqrt(nx * nx + ny * ny)
                If nlen <= 0.0000001 Then Continue For
                nx /= nlen
                ny /= nlen

                Dim mx As Double = (p1.X + p2.X) / 2.0
                Dim my As Double = (p1.Y + p2.Y) / 2.0
                ' Compares the distance to the centroid one unit along +n and along -n; if -n
                ' reaches farther, n is flipped, so each dimension is pushed away from the shape.
                ' The offset grows from 180 to 260 by edge index.
                Dim d1 = (mx + nx - cx) * (mx + nx - cx) + (my + ny - cy) * (my + ny - cy)
                Dim d2 = (mx - nx - cx) * (mx - nx - cx) + (my - ny - cy) * (my - ny - cy)
                If d2 > d1 Then
                    nx = -nx
                    ny = -ny
                End If

                Dim offMag As Double = defaultOffsets(Math.Min(i, defaultOffsets.Length - 1))
                scene.Dimensions.Add(New DimensionDef() With {
                    .Type = "linear",
                    .FromPt = New Vector3(ox + p1.X, oy + p1.Y, lenZ),
                    .ToPt = New Vector3(ox + p2.X, oy + p2.Y, lenZ),
                    .Offset = New Vector3(nx * offMag, ny * offMag, 0),
                    .Style = styleKeys(i),
                    .Label = FormatMm(lenMm)
                })
            Next
        End If

        ' The vertical stack stands 250 left of the outline's minimum X at its mid Y; the total is
        ' offset 180 and the inner segments 120, so the two columns of dimensions do not overlap.
        Dim xTotal As Double = ox + minX - 250.0
        Dim yTotal As Double = oy + (minY + maxY) / 2.0
        Dim offTotal As Double = -180.0
        Dim offInner As Double = -120.0

        Dim shapesTotalDim As Integer = 1
        If step_mm > 0 AndAlso totalLen > startAt Then
            ' Example: BarsLength 3000, StartAt 100, Spacing 200 gives floor(2900 / 200) + 1 = 15
            ' shapes, so the zone ends 100 + 14 x 200 = 2900 above z and the top segment is 100.
            ' When the length does not exceed StartAt the count stays 1.
            shapesTotalDim = CInt(Math.Floor((totalLen - startAt) / step_mm)) + 1
            If shapesTotalDim < 1 Then shapesTotalDim = 1
        End If

        ' Height above z of the last shape, used as the boundary between the shapes zone and the
        ' top segment; z is added only when the points are built.
        Dim shapesZoneEndZ As Double = startAt + ((shapesTotalDim - 1) * step_mm)

        scene.Dimensions.Add(New DimensionDef() With {
            .Type = "linear",
            .FromPt = New Vector3(xTotal, yTotal, z),
            .ToPt = New Vector3(xTotal, yTotal, z + totalLen),
            .Offset = New Vector3(offTotal, 0, 0),
            .Style = "dimCC_TotalBar",
            .Label = FormatMm(totalLen)
        })

        ' With StartAt 0 no start segment is drawn and the zone begins at the column base.
        If startAt > 0.0 Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(xTotal, yTotal, z),
                .ToPt = New Vector3(xTotal, yTotal, z + startAt),
                .Offset = New Vector3(offInner, 0, 0),
                .Style = "dimCC_StartAt",
                .Label = FormatMm(startAt)
            })
        End If

        ' Skipped when only one shape fits, because the zone then has zero length.
        If shapesZoneEndZ > startAt + 0.0001 Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(xTotal, yTotal, z + startAt),
                .ToPt = New Vector3(xTotal, yTotal, z + shapesZoneEndZ),
                .Offset = New Vector3(offInner, 0, 0),
                .Style = "dimCC_ShapesZone",
                .Label = FormatMm(shapesZoneEndZ - startAt)
            })
        End If

        ' A single sample interval from StartAt upward, drawn only when it ends within the bar
        ' length, allowing 0.0001 tolerance.
        If step_mm > 0 AndAlso (startAt + step_mm) <= (totalLen + 0.0001) Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(xTotal, yTotal, z + startAt),
                .ToPt = New Vector3(xTotal, yTotal, z + startAt + step_mm),
                .Offset = New Vector3(offInner, 0, 0),
                .Style = "dimCC_Psia",
                .Label = FormatMm(step_mm / 10.0)
            })
        End If

        ' In the example above this is 3000 - 2900 = 100; a zero or negative result, as when the
        ' length ends exactly at the last shape, adds nothing.
        Dim topSegmentLen As Double = totalLen - shapesZoneEndZ
        If topSegmentLen > 0.0001 Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(xTotal, yTotal, z + shapesZoneEndZ),
                .ToPt = New Vector3(xTotal, yTotal, z + totalLen),
                .Offset = New Vector3(offInner, 0, 0),
                .Style = "dimCC_Top",
                .Label = FormatMm(topSegmentLen)
            })
        End If
    End Sub

    ''' <summary>
    ''' Returns the outline as points in the XY plane with Z = 0, centred on the origin, so callers
    ''' add the column origin themselves. Non-positive sizes fall back to 1, or to 50 for all
    ''' triangle sides, so a polygon is always produced.
    ''' </summary>
    Private Function BuildConColumnPolygon(ByVal cc As ConColumn) As List(Of Vector3)
        Dim shapeType As String = If(cc.ShapeType, "").Trim().ToLowerInvariant()

        If shapeType = "safsal" Then
            ' safsal is built from the absolute values of A1 to A5 as a six-point staircase: right
            ' A1, down A2, right A3, up A4, right A5.
            Dim aAbs = Math.Abs(cc.A1)
            Dim eAbs = Math.Abs(cc.A2)
            Dim jAbs = Math.Abs(cc.A3)
            Dim kAbs = Math.Abs(cc.A4)
            Dim hAbs = Math.Abs(cc.A5)
            If aAbs <= 0 Then aAbs = 1.0
            If eAbs <= 0 Then eAbs = 1.0
            If jAbs <= 0 Then jAbs = 1.0
            If kAbs <= 0 Then kAbs = 1.0
            If hAbs <= 0 Then hAbs = 1.0

            Dim p1 As New Vector3(0.0, 0.0, 0.0)
            Dim p2 As New Vector3(aAbs, 0.0, 0.0)
            Dim p3 As New Vector3(aAbs, -eAbs, 0.0)
            Dim p4 As New Vector3(aAbs + jAbs, -eAbs, 0.0)
            Dim p5 As New Vector3(aAbs + jAbs, -eAbs + kAbs, 0.0)
            Dim p6 As New Vector3(aAbs + jAbs + hAbs, -eAbs + kAbs, 0.0)
            Dim poly As New List(Of Vector3) From {p1, p2, p3, p4, p5, p6}

            Dim minX As Double = Double.PositiveInfinity
            Dim maxX As Double = Double.NegativeInfinity
            Dim minY As Double = Double.PositiveInfinity
            Dim maxY As Double = Double.NegativeInfinity
            For Each pt In poly
                If pt.X < minX Then minX = pt.X
                If pt.X > maxX Then maxX = pt.X
                If pt.Y < minY Then minY = pt.Y
                If pt.Y > maxY Then maxY = pt.Y
            Next
            ' Centres on the bounding-box midpoint, not the vertex average. Example with A1..A5
            ' all 100: X spans 0..300 and Y spans -100..0, so every point shifts by (-150, +50).
            Dim cxPoly As Double = (minX + maxX) / 2.0
            Dim cyPoly As Double = (minY + maxY) / 2.0
            For i As Integer = 0 To poly.Count - 1
                poly(i) = New Vector3(poly(i).X - cxPoly, poly(i).Y - cyPoly, 0.0)
            Next
            Return poly
        End If

        Select Case shapeType
            Case "square"
                ' A square takes only A1 for both sides, so A2 has no effect on it.
                Dim size As Double = Math.Abs(cc.A1)
                If size <= 0 Then size = 1.0
                Dim side As Double = size
                Dim hx As Double = size / 2.0
                Dim hy As Double = side / 2.0
                Return New List(Of Vector3) From {
                    New Vector3(-hx, -hy, 0.0),
                    New Vector3(hx, -hy, 0.0),
                    New Vector3(hx, hy, 0.0),
                    New Vector3(-hx, hy, 0.0)
                }
            Case "rectangle"
                Dim w As Double = Math.Abs(cc.A1)
                Dim h As Double = Math.Abs(cc.A2)
                If w <= 0 Then w = 1.0
                If h <= 0 Then h = 1.0
                Dim hx As Double = w / 2.0
                Dim hy As Double = h / 2.0
                Return New List(Of Vector3) From {
                    New Vector3(-hx, -hy, 0.0),
                    New Vector3(hx, -hy, 0.0),
                    New Vector3(hx, hy, 0.0),
                    New Vector3(-hx, hy, 0.0)
                }
            ' Builds the triangle from three side lengths: side a on the X axis from A to B, then
            ' C found by the law of cosines so that |AC| = b and |BC| = c. Example 30, 40, 50: x =
            ' (900 + 1600 - 2500) / 60 = 0 and y = 40, a right angle at A.
            Case "triangle"
                Dim a As Double = Math.Abs(cc.A1)
                Dim b As Double = Math.Abs(cc.A2)
                Dim c As Double = Math.Abs(cc.A3)
                If a <= 0 OrElse b <= 0 OrElse c <= 0 Then
                    a = 50.0
                    b = 50.0
                    c = 50.0
                End If
                Dim x = (a * a + b * b - c * c) / (2.0 * a)
                Dim yy = b * b - x * x
                ' When the lengths break the triangle inequality, b squared minus x squared is not
                ' positive and C is placed on the X axis, giving a flat triangle instead of NaN
                ' coordinates.
                Dim yTri = If(yy > 0, Math.Sqrt(yy), 0.0)
                Dim pA As New Vector3(0.0, 0.0, 0.0)
                Dim pB As New Vector3(a, 0.0, 0.0)
                Dim pC As New Vector3(x, yTri, 0.0)
                ' Centred on the vertex average, unlike safsal, which uses the box midpoint.
                Dim px = (pA.X + pB.X + pC.X) / 3.0
                Dim py = (pA.Y + pB.Y + pC.Y) / 3.0
                Return New List(Of Vector3) From {
                    New Vector3(pA.X - px, pA.Y - py, 0.0),
                    New Vector3(pB.X - px, pB.Y - py, 0.0),
                    New Vector3(pC.X - px, pC.Y - py, 0.0)
                }
            ' Any unrecognised or empty shape type is drawn as an A1 by A2 rectangle.
            Case Else
                Dim w As Double = Math.Abs(cc.A1)
                Dim h As Double = Math.Abs(cc.A2)
                If w <= 0 Then w = 1.0
                If h <= 0 Then h = 1.0
                Dim hx As Double = w / 2.0
                Dim hy As Double = h / 2.0
                Return New List(Of Vector3) From {
                    New Vector3(-hx, -hy, 0.0),
                    New Vector3(hx, -hy, 0.0),
                    New Vector3(hx, hy, 0.0),
                    New Vector3(-hx, hy, 0.0)
                }
        End Select
    End Function

    ''' <summary>
    ''' Dimensions one triangle edge 120 units along its left-hand unit normal (-dy, dx) / len;
    ''' edges shorter than 0.0001 are skipped.
    ''' </summary>
    Private Sub AddTriangleEdgeDim(ByVal scene As Scene,
                                   ByVal a As Vector3,
                                   ByVal b As Vector3,
                                   ByVal ox As Double,
                                   ByVal oy As Double,
                                   ByVal z As Double,
                                   ByVal styleKey As String)
        Dim dx As Double = b.X - a.X
        Dim dy As Double = b.Y - a.Y
        Dim len As Double = Math.Sqrt(dx * dx + dy * dy)
        If len <= 0.0001 Then Return
        Dim nx As Double = -dy / len
        Dim ny As Double = dx / len
        Dim off As Double = 120.0

        scene.Dimensions.Add(New DimensionDef() With {
            .Type = "linear",
            .FromPt = New Vector3(ox + a.X, oy + a.Y, z),
            .ToPt = New Vector3(ox + b.X, oy + b.Y, z),
            .Offset = New Vector3(nx * off, ny * off, 0),
            .Style = styleKey,
            .Label = FormatMm(len)
        })
    End Sub

    Public Sub NormalizeMeshCoreToSpacing(ByVal m As RebarMesh)
        ' Kept here for backward compatibility only; does nothing.
    End Sub

    ''' <summary>
    ''' Snaps Core (X2 / Y2) to an integer multiple of spacing,
    ''' splitting the remainder symmetrically between X1 and X3 (X axis), or Y1 and Y3 (Y axis).
    ''' Example: X2 = 209.5, Sp = 20
    '''   k = 209.5 / 20 = 10.475 → floor = 10, frac = 0.475
    '''   extra = 0.475 * 20 = 9.5  →  half = 4.75 mm to each neighbor
    '''   X1 += 4.75,  X3 += 4.75,  X2 = 200.0
    ''' Example: X2 = 210.5, Sp = 20
    '''   k = 10.525 → frac = 0.525 → extra = 10.5 → half = 5.25 mm to each
    '''   X1 += 5.25,  X3 += 5.25,  X2 = 200.0
    ''' </summary>
    Public Sub NormalizeMeshCoreToSpacing(ByVal m As RebarMesh, ByVal reason As NormalizeReason)
        If m Is Nothing Then Return


        ' Runs on initial load and when the core or total changed.
        If reason = NormalizeReason.InitialLoad OrElse reason = NormalizeReason.CoreOrTotalChanged Then
            ' Each axis is snapped only when both its spacing and its core are positive, so a mesh
            ' with zero SpacingY keeps its Y parts exactly as loaded.
            If m.SpacingX > 0.0000001 AndAlso m.X2 > 0.0000001 Then
                ApplyCoreRemainder(m.X1, m.X2, m.X3, m.SpacingX)
            End If
            If m.SpacingY > 0.0000001 AndAlso m.Y2 > 0.0000001 Then
                ApplyCoreRemainder(m.Y1, m.Y2, m.Y3, m.SpacingY)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Properties passed to these ByRef parameters, such as m.X1, are copied in and written back by
    ''' Visual Basic when the call returns, so the caller's mesh is updated. The sum a1 + core + a3
    ''' stays the same.
    ''' </summary>
    Private Sub ApplyCoreRemainder(ByRef a1 As Double, ByRef core As Double, ByRef a3 As Double, ByVal spacing As Double)
        If spacing <= 0.0000001 OrElse core <= 0.0000001 Then Return
        Dim k As Double = core / spacing
        Dim fl As Double = Math.Floor(k)
        Dim frac As Double = k - fl
        ' If frac is (almost) 0 or 1 - already clean, nothing to do.
        If frac < 0.0000001 OrElse (1.0 - frac) < 0.0000001 Then Return
        Dim extra As Double = frac * spacing
        ' If extra is negligible or the entire core would collapse - skip.
        If extra <= 0.0000001 OrElse extra >= core - 0.0000001 Then Return
        ' Normalize: move each half of the extra out to the neighbors.
        Dim half As Double = extra / 2.0
        a1 = a1 + half
        a3 = a3 + half
        core = core - extra
    End Sub



    '' ========================================================
    '' Auto dimensions for rebarmesh (with bend support)
    '' ========================================================

    ''' <summary>
    ''' Adds dimension lines for a rebar mesh: totals (with bar count label), the three parts
    ''' of each axis and one spacing sample on each axis.
    ''' </summary>
    Private Sub AddMeshAutoDimensions(ByVal scene As Scene, ByVal m As RebarMesh,
                                      Optional ByVal xRightDeg As Double = 0, Optional ByVal xRightLen As Double = 0,
                                      Optional ByVal xLeftDeg As Double = 0, Optional ByVal xLeftLen As Double = 0,
                                      Optional ByVal yRightDeg As Double = 0, Optional ByVal yRightLen As Double = 0,
                                      Optional ByVal yLeftDeg As Double = 0, Optional ByVal yLeftLen As Double = 0)
        ' The mesh lies in the XY plane at the origin's Z; X parts are dimensioned below the
        ' bottom edge and Y parts to the right of the right edge, with totals outermost.
        If scene Is Nothing OrElse m Is Nothing Then Return

        Dim ox As Double = m.Origin.X
        Dim oy As Double = m.Origin.Y
        Dim oz As Double = m.Origin.Z

        Dim xA As Double = m.X1, xB As Double = m.X2, xC As Double = m.X3
        Dim yA As Double = m.Y1, yB As Double = m.Y2, yC As Double = m.Y3

        Dim totalX As Double = xA + xB + xC
        Dim totalY As Double = yA + yB + yC

        ' מספר ברים
        Dim qtwY As Integer = ComputeBarCount(yB, m.SpacingY)
        Dim qtwX As Integer = ComputeBarCount(xB, m.SpacingX)

        ' קוטר להצגה
        Dim koterX As Double = m.XDiaMm
        Dim koterY As Double = m.YDiaMm

        ' כיפוף פעיל באחד הקצוות
        Dim bend As Boolean = (xRightDeg <> 0) OrElse (xRightLen <> 0) OrElse
                              (xLeftDeg <> 0) OrElse (xLeftLen <> 0) OrElse
                              (yRightDeg <> 0) OrElse (yRightLen <> 0) OrElse
                              (yLeftDeg <> 0) OrElse (yLeftLen <> 0)

        ' Offsets work out to 380 for totals, 270 for the core and 160 for the two side parts, so
        ' the three rows stay apart on both axes.
        Dim dimOut As Double = 160.0
        Dim offsetStep As Double = 110.0
        Dim offX_Total As Double = dimOut + offsetStep * 2.0
        Dim offX_KozBL As Double = dimOut + offsetStep * 1.0
        Dim offX_Core As Double = dimOut + offsetStep * 0.0
        Dim offY_Total As Double = dimOut + offsetStep * 2.0
        Dim offY_KozBL As Double = dimOut + offsetStep * 1.0
        Dim offY_Core As Double = dimOut + offsetStep * 0.0

        ' ========== X axis ==========

        ' --- X total ---
        scene.Dimensions.Add(New DimensionDef() With {
            .Type = "linear",
            .FromPt = New Vector3(ox + 0, oy + 0, oz),
            .ToPt = New Vector3(ox + totalX, oy + 0, oz),
            .Offset = New Vector3(0, -offX_Total, 0),
            .Style = "dim",
            .Label = BuildMeshTotalLabel(qtwY, koterX,
                                      totalX,
                                      If(bend, xRightDeg, 0), If(bend, xRightLen, 0),
                                      If(bend, xLeftDeg, 0), If(bend, xLeftLen, 0))
        })

        '  --- X upper  ---
        If xA > 0 Then
            ' Each part is dimensioned only when its length is positive, so a mesh with X1 = 0
            ' shows just the core and the far part.
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(ox + 0, oy + 0, oz),
                .ToPt = New Vector3(ox + xA, oy + 0, oz),
                .Offset = New Vector3(0, -offX_Core, 0),
                .Style = "dim",
                .Label = FormatMm(xA)
            })
        End If

        '  --- X core ---
        If xB > 0 Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(ox + xA, oy + 0, oz),
                .ToPt = New Vector3(ox + xA + xB, oy + 0, oz),
                .Offset = New Vector3(0, -offX_KozBL, 0),
                .Style = "dim",
                .Label = FormatMm(xB)
            })
        End If

        '  --- X lower ---
        If xC > 0 Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(ox + xA + xB, oy + 0, oz),
                .ToPt = New Vector3(ox + totalX, oy + 0, oz),
                .Offset = New Vector3(0, -offX_Core, 0),
                .Style = "dim",
                .Label = FormatMm(xC)
            })
        End If

        ' ========== Y axis ==========

        ' --- Y total ---
        scene.Dimensions.Add(New DimensionDef() With {
            .Type = "linear",
            .FromPt = New Vector3(ox + totalX, oy + 0, oz),
            .ToPt = New Vector3(ox + totalX, oy + totalY, oz),
            .Offset = New Vector3(offY_Total, 0, 0),
            .Style = "dim",
            .Label = BuildMeshTotalLabel(qtwX, koterY,
                                      totalY,
                                      If(bend, yRightDeg, 0), If(bend, yRightLen, 0),
                                      If(bend, yLeftDeg, 0), If(bend, yLeftLen, 0))
        })

        '  --- Y upper  ---
        If yA > 0 Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(ox + totalX, oy + 0, oz),
                .ToPt = New Vector3(ox + totalX, oy + yA, oz),
                .Offset = New Vector3(offY_Core, 0, 0),
                .Style = "dim",
                .Label = FormatMm(yA)
            })
        End If

        '  --- Y core ---
        If yB > 0 Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(ox + totalX, oy + yA, oz),
                .ToPt = New Vector3(ox + totalX, oy + yA + yB, oz),
                .Offset = New Vector3(offY_KozBL, 0, 0),
                .Style = "dim",
                .Label = FormatMm(yB)
            })
        End If

        '  --- Y lower ---
        If yC > 0 Then
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(ox + totalX, oy + yA + yB, oz),
                .ToPt = New Vector3(ox + totalX, oy + totalY, oz),
                .Offset = New Vector3(offY_Core, 0, 0),
                .Style = "dim",
                .Label = FormatMm(yC)
            })
        End If

        ' ===== מידת הצפיפות: "Sx" ו-"Sy" מסומנות על הרשת
        Dim yTop As Double = oy + yA
        Dim a1RightX As Double = ox + xA + xB ' קצה ה-core על X

        ' The X sample covers the last spacing interval ending at the core's right edge and is
        ' drawn only when the core exceeds one spacing; its offset of -90 puts it closer to the
        ' mesh than the part rows at 160.
        If m.SpacingX > 0 AndAlso xB >= (m.SpacingX + 0.001) Then
            Dim firstTopX As Double = a1RightX - m.SpacingX
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(firstTopX, yTop, oz),
                .ToPt = New Vector3(firstTopX + m.SpacingX, yTop, oz),
                .Offset = New Vector3(0, -(dimOut - 70), 0),
                .Style = "dim",
                .Label = "Sx " & FormatMm(m.SpacingX)
            })
        End If

        ' The Y sample runs one spacing up from the same start on the right edge, at offset 490,
        ' one step beyond the Y total at 380.
        If m.SpacingY > 0 AndAlso yB >= (m.SpacingY + 0.001) Then
            Dim xRight As Double = ox + totalX
            Dim xDimY As Double = offY_Total + offsetStep
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = New Vector3(xRight, yTop, oz),
                .ToPt = New Vector3(xRight, yTop + m.SpacingY, oz),
                .Offset = New Vector3(xDimY, 0, 0),
                .Style = "dim",
                .Label = "Sy " & FormatMm(m.SpacingY)
            })
        End If

    End Sub

    ''' <summary>
    ''' Adds RebarDoubleMesh auto dimensions:
    ''' H1/H2 angles, shape psia, the A01/A02/A03 element rows and the per-section koz/net/psia dimensions.
    ''' </summary>
    Private Sub AddDoubleMeshAutoDimensions(ByVal scene As Scene, ByVal dm As RebarDoubleMesh)
        ' Works in the XZ plane at the origin's Y: the A01, A02 and A03 profile legs are chained
        ' from p2 through p1 and A02 to A03, and every linear dimension is pushed away from the
        ' profile's centroid.
        If scene Is Nothing OrElse dm Is Nothing Then Return

        ' EnsureStyle keeps any key the saved file already defines, so these calls only supply
        ' keys that are missing.
        EnsureStyle(scene, "dimDM_A01", "dim", ResolveDmColorHtml("darkbrown", "#654321"))
        EnsureStyle(scene, "dimDM_A02", "dim", ResolveDmColorHtml("darkpurple", "#4B0082"))
        EnsureStyle(scene, "dimDM_A03", "dim", ResolveDmColorHtml("darkblue", "#00008B"))
        EnsureStyle(scene, "dimDM_Psia_A01", "dim", ResolveDmColorHtml("darkbrown", "#654321"))
        EnsureStyle(scene, "dimDM_Psia_A02", "dim", ResolveDmColorHtml("darkpurple", "#4B0082"))
        EnsureStyle(scene, "dimDM_Psia_A03", "dim", ResolveDmColorHtml("darkblue", "#00008B"))
        EnsureStyle(scene, "dimDM_ShapePsia", "dim", ResolveDmColorHtml(dm.ShapeColor, "#006400"))
        EnsureStyle(scene, "dimDM_H1", "dim", "#CC0000")
        EnsureStyle(scene, "dimDM_H2", "dim", "#CC0000")

        Dim p As Vector3 = dm.Origin
        Dim bProfileLen As Double = Math.Max(0.0, dm.A01)
        Dim cProfileLen As Double = Math.Max(0.0, dm.A02)
        Dim dProfileLen As Double = Math.Max(0.0, dm.A03)

        ' Non-finite angles fall back to 90; the rest are clamped to 0..180 and turned into the
        ' turn angle 180 - H, applied as a negative rotation.
        Dim A01DegRaw As Double = dm.H1
        Dim A02DegRaw As Double = dm.H2
        If Double.IsNaN(A01DegRaw) OrElse Double.IsInfinity(A01DegRaw) Then A01DegRaw = 90.0
        If Double.IsNaN(A02DegRaw) OrElse Double.IsInfinity(A02DegRaw) Then A02DegRaw = 90.0
        Dim A01Deg As Double = 180.0 - Math.Max(0.0, Math.Min(180.0, A01DegRaw))
        Dim A02Deg As Double = 180.0 - Math.Max(0.0, Math.Min(180.0, A02DegRaw))
        Dim aSign As Double = -A01Deg * Math.PI / 180.0
        Dim eSign As Double = -A02Deg * Math.PI / 180.0
        ' rotName and rotDepth are the X and Z parts of a plane rotation of (x, z) by ang;
        ' chaining them gives leg A02's direction from leg A01 and leg A03's from A02.
        Dim rotName = Function(x As Double, z As Double, ang As Double) (x * Math.Cos(ang) - z * Math.Sin(ang))
        Dim rotDepth = Function(x As Double, z As Double, ang As Double) (x * Math.Sin(ang) + z * Math.Cos(ang))

        Dim uX As Double = 1.0
        Dim uZ As Double = 0.0
        Dim ua2X As Double = rotName(uX, uZ, aSign)
        Dim ua2Z As Double = rotDepth(uX, uZ, aSign)
        Dim ueX As Double = rotName(ua2X, ua2Z, eSign)
        Dim ueZ As Double = rotDepth(ua2X, ua2Z, eSign)
        ' Example with H1 = H2 = 90: leg A01 runs from p2 = (X, Z + A02) to p1 = (X + A01, Z +
        ' A02), leg A02 turns to direction (0, -1) and ends at (X + A01, Z), and leg A03 turns to
        ' (-1, 0), so the profile is a three-sided frame open on the left.
        Dim py0 As Double = p.Y
        Dim p1 As New Vector3(p.X + bProfileLen, py0, p.Z + cProfileLen)
        Dim p2 As New Vector3(p1.X - uX * bProfileLen, py0, p1.Z - uZ * bProfileLen)
        Dim A02 As New Vector3(p1.X + ua2X * cProfileLen, py0, p1.Z + ua2Z * cProfileLen)
        Dim A03 As New Vector3(A02.X + ueX * dProfileLen, py0, A02.Z + ueZ * dProfileLen)

        Dim angMargin As Double = 140.0
        ' Arc size is 20 percent of the shorter adjacent leg, clamped to 80..140; legs 1000 and
        ' 300 give 60, raised to 80.
        Dim offA As Double = Math.Max(80.0, Math.Min(angMargin, Math.Min(bProfileLen, cProfileLen) * 0.2))
        Dim offE As Double = Math.Max(80.0, Math.Min(angMargin, Math.Min(cProfileLen, dProfileLen) * 0.2))
        Dim dirAX As Double = -uX
        Dim dirAZ As Double = -uZ
        Dim dirEX As Double = ua2X
        Dim dirEZ As Double = ua2Z

        ' For angle dimensions Offset carries a third absolute point, the end of the second arm,
        ' rather than a displacement. The label shows the raw H value rounded by CInt, while the
        ' geometry uses the clamped one.
        scene.Dimensions.Add(New DimensionDef() With {
            .Type = "angle",
            .FromPt = p1,
            .ToPt = New Vector3(p1.X + dirAX * offA, py0, p1.Z + dirAZ * offA),
            .Offset = New Vector3(p1.X + dirEX * offA, py0, p1.Z + dirEZ * offA),
            .Style = "dimDM_H1",
            .Label = CInt(A01DegRaw).ToString() & "°"
        })

        Dim dirA2X As Double = -ua2X
        Dim dirA2Z As Double = -ua2Z
        Dim dirUeX As Double = ueX
        Dim dirUeZ As Double = ueZ

        scene.Dimensions.Add(New DimensionDef() With {
            .Type = "angle",
            .FromPt = A02,
            .ToPt = New Vector3(A02.X + dirA2X * offE, py0, A02.Z + dirA2Z * offE),
            .Offset = New Vector3(A02.X + dirUeX * offE, py0, A02.Z + dirUeZ * offE),
            .Style = "dimDM_H2",
            .Label = CInt(A02DegRaw).ToString() & "°"
        })

        ' Maximum section lengths per element.
        Dim maxInsideAlong As Double = 0.0
        Dim maxInsideAcross As Double = 0.0
        Dim maxInsideDepth As Double = 0.0

        If dm.MeshSections IsNot Nothing Then
            For Each ms In dm.MeshSections
                If ms Is Nothing Then Continue For
                Dim secU As String = If(ms.Section, "").Trim().ToUpperInvariant()
                Dim span As Double = Math.Max(0.0, ms.Lngth)
                Select Case secU
                    Case "A01"
                        maxInsideAlong = Math.Max(maxInsideAlong, span)
                    Case "A02"
                        maxInsideAcross = Math.Max(maxInsideAcross, span)
                    Case "A03"
                        maxInsideDepth = Math.Max(maxInsideDepth, span)
                End Select
            Next
        End If

        Dim getSectionProfileRay =
            Function(v As Vector3, yy As Double) As Vector3
                Return New Vector3(v.X, yy, v.Z)
            End Function

        ' Average of the four profile points; every offset direction below is chosen to point away
        ' from it.
        Dim centX As Double = (p2.X + p1.X + A02.X + A03.X) / 4.0
        Dim centZ As Double = (p2.Z + p1.Z + A02.Z + A03.Z) / 4.0

        ' ===== Shape psia (spacing of the shapes along the A01 height) =====
        Dim shapeKozU As Double = Math.Max(0.0, dm.KozU)
        Dim shapeKozD As Double = Math.Max(0.0, dm.KozD)
        Dim shapePsia As Double = Math.Max(0.0, dm.ShapePsia)
        Dim shapeQtw As Integer = Math.Max(0, dm.ShapeQtw)

        ' Fills whichever of psia and qtw is missing from the other. Example: A01 length 1000 with
        ' KozU 50 and KozD 50 gives height 900; psia 100 with qtw 0 yields 10 shapes, and qtw 4
        ' with psia 0 yields psia 225.
        Dim shapeHeightMm As Double = Math.Max(0.0, maxInsideAlong - (shapeKozU + shapeKozD))
        If shapePsia > 0.0001 AndAlso shapeQtw = 0 Then
            If shapeHeightMm > 0.0001 Then
                shapeQtw = CInt(Math.Floor(shapeHeightMm / shapePsia)) + 1
            End If
        ElseIf shapeQtw > 0 AndAlso shapePsia <= 0.0001 AndAlso shapeHeightMm > 0.0001 Then
            shapePsia = shapeHeightMm / shapeQtw
        End If
        ' Drawn only when at least two shapes exist, as one psia step starting KozU above the
        ' origin at p2's X and Z, with its label point 220 beyond p2 in the direction away from
        ' the centroid.
        If shapePsia > 0.0001 AndAlso shapeQtw >= 2 Then
            Dim yStart As Double = py0 + shapeKozU
            Dim vStartX As Double = p2.X
            Dim vStartZ As Double = p2.Z
            Dim pointStart As New Vector3(vStartX, yStart, vStartZ)
            Dim pointEnd As New Vector3(vStartX, yStart + shapePsia, vStartZ)
            Dim dvX As Double = pointStart.X - centX
            Dim dvZ As Double = pointStart.Z - centZ
            Dim dvLen As Double = Math.Sqrt(dvX * dvX + dvZ * dvZ)
            If dvLen <= 0.0000001 Then
                dvX = 1.0
                dvZ = 0.0
                dvLen = 1.0
            End If
            dvX /= dvLen
            dvZ /= dvLen

            Dim shapeOffset As New Vector3(pointStart.X + dvX * 220.0, pointStart.Y, pointStart.Z + dvZ * 220.0)
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = pointStart,
                .ToPt = pointEnd,
                .Offset = shapeOffset,
                .Style = "dimDM_ShapePsia",
                .Label = MmToCmTextLocal(shapePsia)
            })
        End If

        ' Returns a displacement in XZ perpendicular to v1 to v2, flipped when it would point
        ' toward the centroid; a zero-length edge yields no offset.
        Dim computeMeshOffset =
            Function(v1 As Vector3, v2 As Vector3, offsetMm As Double) As Vector3
                Dim vdX As Double = v2.X - v1.X
                Dim vdZ As Double = v2.Z - v1.Z
                Dim vdLen As Double = Math.Sqrt(vdX * vdX + vdZ * vdZ)
                If vdLen <= 0.0000001 Then Return New Vector3(0, 0, 0)
                vdX /= vdLen
                vdZ /= vdLen
                Dim perpX As Double = -vdZ
                Dim perpZ As Double = vdX
                Dim mdX As Double = (v1.X + v2.X) / 2.0
                Dim mdZ As Double = (v1.Z + v2.Z) / 2.0
                Dim dotProd As Double = perpX * (centX - mdX) + perpZ * (centZ - mdZ)
                If dotProd > 0 Then perpX = -perpX : perpZ = -perpZ
                Return New Vector3(perpX * offsetMm, 0, perpZ * offsetMm)
            End Function

        Dim baseOffsetMm As Double = 260.0
        Dim sectionStepMm As Double = 240.0
        Dim lineStepMm As Double = 85.0

        Dim meshSectionIndex = Function(sectionName As String) As Integer
                                   If dm.MeshSections Is Nothing Then Return -1
                                   Dim idx As Integer = 0
                                   For Each ms In dm.MeshSections
                                       If ms IsNot Nothing AndAlso String.Equals(If(ms.Section, "").Trim(), sectionName, StringComparison.OrdinalIgnoreCase) Then Return idx
                                       idx += 1
                                   Next
                                   Return -1
                               End Function

        Dim idxA01 As Integer = meshSectionIndex("A01")
        Dim idxA02 As Integer = meshSectionIndex("A02")
        Dim idxA03 As Integer = meshSectionIndex("A03")

        ' Offset for the element rows: 660 plus 240 per list position of the first section with
        ' that name; a name with no section uses 660.
        Dim sectionOffset = Function(secIdx As Integer) As Double
                                If secIdx < 0 Then Return baseOffsetMm + 4.0 * lineStepMm + 60.0
                                Return baseOffsetMm + secIdx * sectionStepMm + 4.0 * lineStepMm + 60.0
                            End Function

        ' Profile length of the A0x element.
        Dim getPsiaForSection = Function(sectionName As String) As Double
                                    Dim k As String = sectionName.Trim().ToUpperInvariant()
                                    Select Case k
                                        Case "A01" : Return bProfileLen
                                        Case "A02" : Return cProfileLen
                                        Case "A03" : Return dProfileLen
                                    End Select
                                    Return 0.0
                                End Function

        ' Counts bars over the element's profile length minus the first matching section's inside
        ' and outside koz, at that section's psia. Example: A02 leg 600, koz 50 and 50, psia 100
        ' gives span 500 and 6 bars. No sections, no matching name, or a zero span give 1.
        Dim spiralCount As Func(Of String, Integer) =
            Function(secName As String) As Integer
                If dm.MeshSections Is Nothing OrElse dm.MeshSections.Count = 0 Then Return 1
                Dim spaceMm As Double = getPsiaForSection(secName)
                If spaceMm <= 0.0001 Then Return 1
                Dim kozInside As Double = 0.0
                Dim insideIn As Double = 0.0
                Dim outsideIn As Double = 0.0
                For Each ms In dm.MeshSections
                    If ms Is Nothing Then Continue For
                    If String.Equals(If(ms.Section, "").Trim(), secName, StringComparison.OrdinalIgnoreCase) Then
                        kozInside = Math.Max(0.0, ms.Psia)
                        insideIn = Math.Max(0.0, ms.InsideKoz)
                        outsideIn = Math.Max(0.0, ms.OutsideKoz)
                        Exit For
                    End If
                Next
                Dim totalSpan As Double = Math.Max(0.0, spaceMm - (insideIn + outsideIn))
                If kozInside <= 0.0001 OrElse totalSpan <= 0.0001 Then Return 1
                Return ComputeBarCount(totalSpan, kozInside)
            End Function

        ' ===== Element rows (A01/A02/A03: count + length) =====
        If bProfileLen > 0.0001 Then
            Dim qtwA01 As Integer = spiralCount("A01")
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = p2,
                .ToPt = p1,
                .Offset = computeMeshOffset(p2, p1, sectionOffset(idxA01)),
                .Style = "dimDM_A01",
                .Label = qtwA01.ToString(CultureInfo.InvariantCulture) & "L" & MmToCmTextLocal(bProfileLen)
            })
        End If

        If cProfileLen > 0.0001 Then
            Dim qtwA02 As Integer = spiralCount("A02")
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = p1,
                .ToPt = A02,
                .Offset = computeMeshOffset(p1, A02, sectionOffset(idxA02)),
                .Style = "dimDM_A02",
                .Label = qtwA02.ToString(CultureInfo.InvariantCulture) & "L" & MmToCmTextLocal(cProfileLen)
            })
        End If

        If dProfileLen > 0.0001 Then
            ' The A03 row is lifted in Y by the longest A03 section and placed one section step
            ' farther out than sectionOffset gives.
            Dim yA03 As Double = If(maxInsideDepth > 0.0001, py0 + maxInsideDepth, py0)
            Dim fromA03 As Vector3 = getSectionProfileRay(A02, yA03)
            Dim toA03 As Vector3 = getSectionProfileRay(A03, yA03)
            Dim offA03Mm As Double = sectionOffset(idxA03) + sectionStepMm
            Dim qtwA03 As Integer = spiralCount("A03")
            scene.Dimensions.Add(New DimensionDef() With {
                .Type = "linear",
                .FromPt = fromA03,
                .ToPt = toA03,
                .Offset = computeMeshOffset(A02, A03, offA03Mm),
                .Style = "dimDM_A03",
                .Label = qtwA03.ToString(CultureInfo.InvariantCulture) & "L" & MmToCmTextLocal(dProfileLen)
            })
        End If

        ' ===== Per-section dimensions =====
        If dm.MeshSections IsNot Nothing AndAlso dm.MeshSections.Count <> 0 Then
            ' rowIdx advances only for sections that reach the end of the loop; unknown names and
            ' zero-length legs are skipped before it, so they leave no gap in the row spacing.
            Dim rowIdx As Integer = 0
            For Each sec In dm.MeshSections
                If sec Is Nothing Then Continue For
                Dim secU As String = If(sec.Section, "").Trim().ToUpperInvariant()
                Dim v1 As Vector3
                Dim v2 As Vector3
                Dim elementKey As String = "dimDM_" & secU
                Select Case secU
                    Case "A01" : v1 = p2 : v2 = p1
                    Case "A02" : v1 = p1 : v2 = A02
                    Case "A03" : v1 = A02 : v2 = A03
                    Case Else : Continue For
                End Select

                ' Section rows sit at the origin's Y, except A03, which uses the same lifted Y as
                ' its element row.
                Dim rowY As Double = py0
                If secU = "A03" AndAlso maxInsideDepth > 0.0001 Then
                    rowY = py0 + maxInsideDepth
                End If
                Dim rowFrom As Vector3 = getSectionProfileRay(v1, rowY)
                Dim rowTo As Vector3 = getSectionProfileRay(v2, rowY)

                Dim baseColor As String
                If secU = "A01" Then
                    baseColor = ResolveDmColorHtml(dm.ShapeColor, "#006400")
                ElseIf secU = "A03" Then
                    baseColor = "#00008B"
                Else
                    baseColor = "#4B0082"
                End If
                Dim sectionColor As String
                If secU = "A01" AndAlso String.IsNullOrWhiteSpace(sec.Color) Then
                    sectionColor = baseColor
                Else
                    sectionColor = ResolveDmColorHtml(sec.Color, baseColor)
                End If
                EnsureStyle(scene, elementKey, "dim", sectionColor)

                Dim dx As Double = v2.X - v1.X
                Dim dz As Double = v2.Z - v1.Z
                Dim lenMm As Double = Math.Sqrt(dx * dx + dz * dz)
                If lenMm <= 0.0001 Then Continue For

                dx /= lenMm
                dz /= lenMm
                Dim insideOff As Double = Math.Max(0.0, sec.InsideKoz)
                Dim outsideOff As Double = Math.Max(0.0, sec.OutsideKoz)
                Dim insideStart As Vector3
                Dim outsideStart As Vector3
                ' For A01 the outside koz is measured from v1 (p2) and the inside koz from v2
                ' (p1); the other legs measure inside from v1. Example: an A02 leg of 600 with
                ' inside 50 and outside 70 gives parts 50, net 480 and 70.
                If secU = "A01" Then
                    insideStart = New Vector3(v1.X + dx * outsideOff, rowY, v1.Z + dz * outsideOff)
                    outsideStart = New Vector3(v2.X - dx * insideOff, rowY, v2.Z - dz * insideOff)
                Else
                    insideStart = New Vector3(v1.X + dx * insideOff, rowY, v1.Z + dz * insideOff)
                    outsideStart = New Vector3(v2.X - dx * outsideOff, rowY, v2.Z - dz * outsideOff)
                End If

                ' Each row steps 240 further out: the first row at 260, the second at 500, and so
                ' on.
                Dim orderedOff As Double = baseOffsetMm + rowIdx * sectionStepMm
                Dim rowOffset As Vector3 = computeMeshOffset(v1, v2, orderedOff)

                If secU = "A01" Then
                    If outsideOff > 0.0001 Then
                        scene.Dimensions.Add(New DimensionDef() With {
                            .Type = "linear",
                            .FromPt = rowFrom,
                            .ToPt = insideStart,
                            .Offset = rowOffset,
                            .Style = elementKey,
                            .Label = FormatMm(outsideOff)
                        })
                    End If
                    If insideOff > 0.0001 Then
                        scene.Dimensions.Add(New DimensionDef() With {
                            .Type = "linear",
                            .FromPt = outsideStart,
                            .ToPt = rowTo,
                            .Offset = rowOffset,
                            .Style = elementKey,
                            .Label = FormatMm(insideOff)
                        })
                    End If
                Else
                    If insideOff > 0.0001 Then
                        scene.Dimensions.Add(New DimensionDef() With {
                            .Type = "linear",
                            .FromPt = rowFrom,
                            .ToPt = insideStart,
                            .Offset = rowOffset,
                            .Style = elementKey,
                            .Label = FormatMm(insideOff)
                        })
                    End If
                    If outsideOff > 0.0001 Then
                        scene.Dimensions.Add(New DimensionDef() With {
                            .Type = "linear",
                            .FromPt = outsideStart,
                            .ToPt = rowTo,
                            .Offset = rowOffset,
                            .Style = elementKey,
                            .Label = FormatMm(outsideOff)
                        })
                    End If
                End If

                ' Net length between the two koz parts.
                Dim netDx As Double = outsideStart.X - insideStart.X
                Dim netDz As Double = outsideStart.Z - insideStart.Z
                Dim netLen As Double = Math.Sqrt(netDx * netDx + netDz * netDz)
                If netLen > 0.0001 Then
                    scene.Dimensions.Add(New DimensionDef() With {
                        .Type = "linear",
                        .FromPt = insideStart,
                        .ToPt = outsideStart,
                        .Offset = rowOffset,
                        .Style = elementKey,
                        .Label = FormatMm(netLen)
                    })
                End If

                Dim secTotalLen As Double = Math.Max(0.0, sec.Lngth)

                If secTotalLen > 0.0001 AndAlso secU = "A01" Then
                    Dim shapeSpacing As Double = Math.Max(0.0, shapePsia)
                    ' Uses the unclamped KozU and KozD and the psia possibly derived above.
                    ' Example: lngth 1000, koz 50 and 50, psia 100 gives 900 and a count of 10.
                    Dim lochMm As Double = Math.Max(0.0, secTotalLen - (dm.KozU + dm.KozD))
                    Dim qtwInside As Integer = 1
                    If shapeSpacing > 0.0001 AndAlso lochMm > 0.0001 Then
                        qtwInside = ComputeBarCount(lochMm, shapeSpacing)
                    End If
                    Dim insideYOrigin As Double = py0
                    ' The A01 total stands vertically in Y at v1, 380 beyond the row offset, with
                    ' its koz breakdown 295 beyond, between the two.
                    Dim totalDimOff As Vector3 = computeMeshOffset(v1, v2, orderedOff + 4.0 * lineStepMm + 40.0)
                    scene.Dimensions.Add(New DimensionDef() With {
                        .Type = "linear",
                        .FromPt = New Vector3(v1.X, insideYOrigin, v1.Z),
                        .ToPt = New Vector3(v1.X, insideYOrigin + secTotalLen, v1.Z),
                        .Offset = totalDimOff,
                        .Style = elementKey,
                        .Label = qtwInside.ToString(CultureInfo.InvariantCulture) & "L" & MmToCmTextLocal(secTotalLen)
                    })
                End If

                If secTotalLen > 0.0001 AndAlso secU = "A01" Then
                    ' Full A01 height broken down: [KozU] + [Body] + [KozD]
                    Dim lochKozUMm As Double = Math.Max(0.0, dm.KozU)
                    ' KozU is capped at the total and KozD at what remains, so the three parts
                    ' always sum to lngth. Example: lngth 1000 with KozU 1200 gives 1000, 0 and 0.
                    If lochKozUMm > secTotalLen Then lochKozUMm = secTotalLen

                    Dim lochKozDMm As Double = Math.Max(0.0, dm.KozD)
                    If lochKozDMm > (secTotalLen - lochKozUMm) Then lochKozDMm = Math.Max(0.0, secTotalLen - lochKozUMm)

                    Dim lochBodyMm As Double = Math.Max(0.0, secTotalLen - lochKozUMm - lochKozDMm)
                    Dim kozDimOff As Vector3 = computeMeshOffset(v1, v2, orderedOff + 3.0 * lineStepMm + 40.0)

                    If lochKozUMm > 0.0001 Then
                        scene.Dimensions.Add(New DimensionDef() With {
                            .Type = "linear",
                            .FromPt = New Vector3(v1.X, py0, v1.Z),
                            .ToPt = New Vector3(v1.X, py0 + lochKozUMm, v1.Z),
                            .Offset = kozDimOff,
                            .Style = elementKey,
                            .Label = FormatMm(lochKozUMm)
                        })
                    End If
                    If lochBodyMm > 0.0001 Then
                        scene.Dimensions.Add(New DimensionDef() With {
                            .Type = "linear",
                            .FromPt = New Vector3(v1.X, py0 + lochKozUMm, v1.Z),
                            .ToPt = New Vector3(v1.X, py0 + lochKozUMm + lochBodyMm, v1.Z),
                            .Offset = kozDimOff,
                            .Style = elementKey,
                            .Label = FormatMm(lochBodyMm)
                        })
                    End If
                    If lochKozDMm > 0.0001 Then
                        scene.Dimensions.Add(New DimensionDef() With {
                            .Type = "linear",
                            .FromPt = New Vector3(v1.X, py0 + secTotalLen - lochKozDMm, v1.Z),
                            .ToPt = New Vector3(v1.X, py0 + secTotalLen, v1.Z),
                            .Offset = kozDimOff,
                            .Style = elementKey,
                            .Label = FormatMm(lochKozDMm)
                        })
                    End If
                End If

                Dim secPsia As Double = Math.Max(0.0, sec.Psia)
                ' Drawn only when the net length exceeds one psia; the sample starts at the inside
                ' koz point and sits 187 inside the row offset but never nearer than 110, e.g. 110
                ' for the first row and 313 for the second.
                If secPsia > 0.0001 AndAlso netLen >= secPsia + 0.001 Then
                    Dim psiaStart As Vector3 = insideStart
                    Dim psiaEnd As New Vector3(insideStart.X + dx * secPsia, rowY, insideStart.Z + dz * secPsia)
                    Dim psiaOffMm As Double = Math.Max(110.0, orderedOff - 2.2 * lineStepMm)
                    Dim psiaOffset As Vector3 = computeMeshOffset(v1, v2, psiaOffMm)
                    scene.Dimensions.Add(New DimensionDef() With {
                        .Type = "linear",
                        .FromPt = psiaStart,
                        .ToPt = psiaEnd,
                        .Offset = psiaOffset,
                        .Style = "dimDM_Psia_" & secU,
                        .Label = MmToCmTextLocal(secPsia)
                    })
                End If

                rowIdx += 1
            Next
        End If

    End Sub

    ''' <summary>
    ''' Accepts "#" plus six characters unchanged; nine characters keep the last six, so "#80112233"
    ''' becomes "#112233"; any other "#" length and any unknown name give the fallback. Names match
    ''' case-insensitively after trimming, and hex digits are not checked.
    ''' </summary>
    Private Function ResolveDmColorHtml(ByVal value As String, ByVal fallbackHtml As String) As String
        Dim raw As String = If(value, "").Trim()
        If raw.Length = 0 Then Return fallbackHtml

        If raw.StartsWith("#", System.StringComparison.Ordinal) Then
            If raw.Length = 7 Then Return raw
            If raw.Length = 9 Then Return "#" & raw.Substring(3)
            Return fallbackHtml
        End If

        Select Case raw.ToLowerInvariant()
            Case "darkgreen" : Return "#006400"
            Case "darkbrown" : Return "#654321"
            Case "darkblue" : Return "#00008B"
            Case "darkpurple" : Return "#4B0082"
            Case "brown" : Return "#8B4513"
            Case "blue" : Return "#1E88E5"
            Case "green" : Return "#2E7D32"
            Case "purple" : Return "#6A1B9A"
            Case "gray", "grey" : Return "#808080"
            Case "black" : Return "#000000"
            Case "white" : Return "#FFFFFF"
            Case Else : Return fallbackHtml
        End Select
    End Function

    ' Computes the number of bars in a segment: between two consecutive bars the distance
    ' is spacingMm (pitch). Minimum 1 bar, even if the segment is shorter than the pitch.
    Private Function ComputeBarCount(ByVal totalSpanMm As Double, ByVal spacingMm As Double) As Integer
        ' Example: 200 at 20 gives 11; 15 at 20 gives 1; a zero or negative span or spacing also
        ' gives 1.
        If totalSpanMm <= 0.0 Then Return 1
        If spacingMm <= 0.0 Then Return 1
        Dim cnt As Integer = CInt(Math.Floor(totalSpanMm / spacingMm)) + 1
        If cnt < 1 Then Return 1
        Return cnt
    End Function

    ' Converts mm value to cm text, examples:
    ' 100 -> "10"
    ' 120 -> "12"
    ' 107 -> "10.7"
    ' When the value is already a whole number of cm, the fractional digit is dropped to stay readable.
    Private Function MmToCmTextLocal(ByVal lenMm As Double) As String
        ' Further examples: 1234.5 gives "123.45" and 1234.56 rounds to "123.46", since "0.##"
        ' keeps at most two decimals.
        Dim cm As Double = lenMm / 10.0
        Dim roundedCm As Double = Math.Round(cm)
        If Math.Abs(cm - roundedCm) < 0.0001 Then
            Return roundedCm.ToString("0", System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return cm.ToString("0.##", System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ' Label for the total mesh dimension: "qtw" + "ф" + koter + "ℓ" + length in cm,
    ' for example "5ф10ℓ320".
    Private Function BuildMeshTotalLabel(ByVal qtw As Integer, ByVal koter As Double, ByVal totalLenMm As Double,
                                          ByVal rightDeg As Double, ByVal rightLenMm As Double,
                                          ByVal leftDeg As Double, ByVal leftLenMm As Double) As String
        ' The diameter prints without decimals when whole and with up to two otherwise, e.g. 10
        ' gives "10" and 8.5 gives "8.5"; with qtw 11 and length 3000 the label is "11ф10ℓ300".
        Dim koterStr As String = If(Math.Abs(koter - Math.Round(koter)) < 0.0001,
                                     Math.Round(koter).ToString("0", System.Globalization.CultureInfo.InvariantCulture),
                                     koter.ToString("0.##", System.Globalization.CultureInfo.InvariantCulture))

        Dim baseTxt As String = qtw.ToString(System.Globalization.CultureInfo.InvariantCulture) &
                                "ф" & koterStr & "ℓ" & MmToCmTextLocal(totalLenMm)

        Dim hasRight As Boolean = (Math.Abs(rightDeg) + Math.Abs(rightLenMm)) > 0.0001
        Dim hasLeft As Boolean = (Math.Abs(leftDeg) + Math.Abs(leftLenMm)) > 0.0001
        If Not hasRight AndAlso Not hasLeft Then Return baseTxt

        Return baseTxt
    End Function

    Private Function FormatMm(ByVal v As Double) As String
        ' CLng rounds half to even, so 2.5 prints "2" and 3.5 prints "4"; NaN or a value outside
        ' the Long range makes CLng throw.
        Return CLng(v).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function


    '' ========================================================
    '' כיפוף: קווי כיפוף + סגמנטים + מימדים
    '' ========================================================

    Private Function DegToRad(ByVal deg As Double) As Double
        Return deg * Math.PI / 180.0
    End Function

    Private Function DiameterToPx(ByVal diaMm As Double) As Single
        Dim r As Double = diaMm / 2.0
        If r < 1 Then r = 1
        If r > 20 Then r = 20
        Return CSng(r)
    End Function

    ''' <summary>
    ''' Rotates the bar direction, reversed for a left end so the bend points outward, toward +Z by
    ''' deg and scales it to lengthMm. Example: a right X end at 45 degrees and 100 gives about
    ''' (70.7, 0, 70.7), the left end (-70.7, 0, 70.7), and 90 degrees points straight up.
    ''' </summary>
    Private Function ComputeBendVector(ByVal barDir As Vector3, ByVal deg As Double, ByVal lengthMm As Double, ByVal isLeftEnd As Boolean) As Vector3
        If deg <= 0 OrElse lengthMm <= 0 Then Return New Vector3(0, 0, 0)
        Dim dir As Vector3 = barDir
        If isLeftEnd Then dir = New Vector3(-dir.X, -dir.Y, -dir.Z)
        Dim zUnit As New Vector3(0, 0, 1)
        Dim rad As Double = DegToRad(deg)
        Dim cosA As Double = Math.Cos(rad)
        Dim sinA As Double = Math.Sin(rad)
        Dim outDir As New Vector3(dir.X * cosA + zUnit.X * sinA,
                                  dir.Y * cosA + zUnit.Y * sinA,
                                  dir.Z * cosA + zUnit.Z * sinA)
        Dim len As Double = Math.Sqrt(outDir.X * outDir.X + outDir.Y * outDir.Y + outDir.Z * outDir.Z)
        If len <= 0.000000001 Then Return New Vector3(0, 0, 0)
        outDir = New Vector3(outDir.X / len, outDir.Y / len, outDir.Z / len)
        Return New Vector3(outDir.X * lengthMm, outDir.Y * lengthMm, outDir.Z * lengthMm)
    End Function

    ''' <summary>
    ''' Adds the shared bend style and the four per-end keys only when missing; entries already
    ''' present, such as ones from a saved file, are left alone.
    ''' </summary>
    Private Sub EnsureBendDimStyle(ByVal scene As Scene)
        If scene Is Nothing OrElse scene.Styles Is Nothing Then Return
        Dim keys() As String = New String() {"bendDim", "bendDimXR", "bendDimXL", "bendDimYR", "bendDimYL"}
        For Each k In keys
            If Not scene.Styles.ContainsKey(k) Then
                scene.Styles(k) = New StyleDef() With {.ColorHtml = "#A020F0", .ThicknessPx = 2.0F, .TextSizePx = 18.0F}
            End If
        Next
    End Sub

    ''' <summary>
    ''' A blank style key falls back to "barDefault"; color and diameter are stored per segment, so
    ''' X and Y bends in one object can differ.
    ''' </summary>
    Private Function MakeSeg(ByVal a As Vector3, ByVal b As Vector3, ByVal styleKey As String, ByVal colorHtml As String, ByVal diaMm As Double) As Segment3D
        Return New Segment3D() With {
            .A = a,
            .B = b,
            .StyleKey = If(String.IsNullOrWhiteSpace(styleKey), "barDefault", styleKey),
            .ColorHtml = colorHtml,
            .DiameterMm = diaMm
        }
    End Function

    Private Sub EnsureBendStyles(ByVal scene As Scene, ByVal m As RebarMesh)
        If scene Is Nothing OrElse m Is Nothing Then Return
        If Not scene.Styles.ContainsKey("bendDim") Then
            scene.Styles("bendDim") = New StyleDef() With {.ColorHtml = "#A020F0", .ThicknessPx = 2.0F, .TextSizePx = 18.0F}
        End If
        If Not scene.Styles.ContainsKey("bendX") Then
            scene.Styles("bendX") = New StyleDef() With {.ColorHtml = If(String.IsNullOrWhiteSpace(m.XColorHtml), "#1E3A8A", m.XColorHtml), .ThicknessPx = DiameterToPx(m.XDiaMm), .TextSizePx = 18.0F}
        End If
        If Not scene.Styles.ContainsKey("bendY") Then
            scene.Styles("bendY") = New StyleDef() With {.ColorHtml = If(String.IsNullOrWhiteSpace(m.YColorHtml), "#065F46", m.YColorHtml), .ThicknessPx = DiameterToPx(m.YDiaMm), .TextSizePx = 18.0F}
        End If
    End Sub

    ''' <summary>
    ''' Builds one BendSegmentsObject holding a bend segment at each end of every core strand, plus
    ''' one unlabelled dimension per axis and end. Only pairs whose angle and length are both
    ''' positive take part.
    ''' </summary>
    Private Sub AddMeshBendPolylinesAndDims(ByVal scene As Scene, ByVal m As RebarMesh,
                                             ByVal xRightDeg As Double, ByVal xRightLen As Double,
                                             ByVal xLeftDeg As Double, ByVal xLeftLen As Double,
                                             ByVal yRightDeg As Double, ByVal yRightLen As Double,
                                             ByVal yLeftDeg As Double, ByVal yLeftLen As Double)
        If scene Is Nothing OrElse m Is Nothing Then Return
        Dim anyBend As Boolean = (xRightDeg > 0 AndAlso xRightLen > 0) OrElse (xLeftDeg > 0 AndAlso xLeftLen > 0) OrElse
                                 (yRightDeg > 0 AndAlso yRightLen > 0) OrElse (yLeftDeg > 0 AndAlso yLeftLen > 0)
        If Not anyBend Then Return

        EnsureBendDimStyle(scene)

        Dim ox As Double = m.Origin.X
        Dim oy As Double = m.Origin.Y
        Dim oz As Double = m.Origin.Z
        Dim xA As Double = m.X1, xB As Double = m.X2, xC As Double = m.X3
        Dim yA As Double = m.Y1, yB As Double = m.Y2, yC As Double = m.Y3
        Dim totalX As Double = xA + xB + xC
        Dim totalY As Double = yA + yB + yC
        Dim spacingX As Double = m.SpacingX
        Dim spacingY As Double = m.SpacingY

        ' Strand Y's to render (strand = gridline connecting left & right ends)
        Dim strandYs As New List(Of Double)
        ' Strands cover only the Y core, from Y1 to Y1 + Y2 in steps of SpacingY, with 0.001
        ' tolerance for accumulated error. Example: Y1 50, Y2 200, spacing 20 gives 11 strands. A
        ' spacing of 0.1 or less gives one strand at the core's middle.
        If spacingY > 0.1 Then
            Dim y0 As Double = oy + yA
            Dim y1 As Double = oy + yA + yB
            Dim y As Double = y0
            While y <= y1 + 0.001
                strandYs.Add(y)
                y += spacingY
            End While
        Else
            strandYs.Add(oy + yA + yB / 2.0)
        End If

        ' Strand X's (for vertical meshes)
        Dim strandXs As New List(Of Double)
        ' Same rule for the strand X positions across the X core.
        If spacingX > 0.1 Then
            Dim x0 As Double = ox + xA
            Dim x1 As Double = ox + xA + xB
            Dim x As Double = x0
            While x <= x1 + 0.001
                strandXs.Add(x)
                x += spacingX
            End While
        Else
            strandXs.Add(ox + xA + xB / 2.0)
        End If

        Dim dirX As New Vector3(1, 0, 0)
        Dim dirY As New Vector3(0, 1, 0)

        ' Flags: emit the bend dim once per (axis,end) so we don't stack
        ' many parallel dims along the mesh extent.
        Dim xRightDimDone As Boolean = False
        Dim xLeftDimDone As Boolean = False
        Dim yRightDimDone As Boolean = False
        Dim yLeftDimDone As Boolean = False

        Dim bendObj As New BendSegmentsObject()
        bendObj.Id = Guid.NewGuid().ToString("N")
        bendObj.Style = If(String.IsNullOrWhiteSpace(m.Style), "barDefault", m.Style)

        ' X-oriented mesh bends
        For Each sy In strandYs
            Dim leftEnd As New Vector3(ox, sy, oz)
            Dim rightEnd As New Vector3(ox + totalX, sy, oz)

            If xRightDeg > 0 AndAlso xRightLen > 0 Then
                Dim bv As Vector3 = ComputeBendVector(dirX, xRightDeg, xRightLen, False)
                Dim bEnd As New Vector3(rightEnd.X + bv.X, rightEnd.Y + bv.Y, rightEnd.Z + bv.Z)
                bendObj.Segments.Add(MakeSeg(rightEnd, bEnd, bendObj.Style, m.XColorHtml, m.XDiaMm))
                ' Only the first strand gets a dimension, with zero offset and an empty label,
                ' while every strand still receives a segment.
                If Not xRightDimDone Then
                    scene.Dimensions.Add(New DimensionDef() With {
                        .FromPt = rightEnd, .ToPt = bEnd,
                        .Offset = New Vector3(0, 0, 0), .Style = "bendDimXR", .Label = ""
                    })
                    xRightDimDone = True
                End If
            End If
            If xLeftDeg > 0 AndAlso xLeftLen > 0 Then
                Dim bv As Vector3 = ComputeBendVector(dirX, xLeftDeg, xLeftLen, True)
                Dim bEnd As New Vector3(leftEnd.X + bv.X, leftEnd.Y + bv.Y, leftEnd.Z + bv.Z)
                bendObj.Segments.Add(MakeSeg(leftEnd, bEnd, bendObj.Style, m.XColorHtml, m.XDiaMm))
                If Not xLeftDimDone Then
                    scene.Dimensions.Add(New DimensionDef() With {
                        .FromPt = leftEnd, .ToPt = bEnd,
                        .Offset = New Vector3(0, 0, 0), .Style = "bendDimXL", .Label = ""
                    })
                    xLeftDimDone = True
                End If
            End If
        Next

        ' Y-oriented mesh bends
        For Each sx In strandXs
            Dim bottomEnd As New Vector3(sx, oy, oz)
            Dim topEnd As New Vector3(sx, oy + totalY, oz)

            If yRightDeg > 0 AndAlso yRightLen > 0 Then
                Dim bv As Vector3 = ComputeBendVector(dirY, yRightDeg, yRightLen, False)
                Dim bEnd As New Vector3(topEnd.X + bv.X, topEnd.Y + bv.Y, topEnd.Z + bv.Z)
                bendObj.Segments.Add(MakeSeg(topEnd, bEnd, bendObj.Style, m.YColorHtml, m.YDiaMm))
                If Not yRightDimDone Then
                    scene.Dimensions.Add(New DimensionDef() With {
                        .FromPt = topEnd, .ToPt = bEnd,
                        .Offset = New Vector3(0, 0, 0), .Style = "bendDimYR", .Label = ""
                    })
                    yRightDimDone = True
                End If
            End If
            If yLeftDeg > 0 AndAlso yLeftLen > 0 Then
                Dim bv As Vector3 = ComputeBendVector(dirY, yLeftDeg, yLeftLen, True)
                Dim bEnd As New Vector3(bottomEnd.X + bv.X, bottomEnd.Y + bv.Y, bottomEnd.Z + bv.Z)
                bendObj.Segments.Add(MakeSeg(bottomEnd, bEnd, bendObj.Style, m.YColorHtml, m.YDiaMm))
                If Not yLeftDimDone Then
                    scene.Dimensions.Add(New DimensionDef() With {
                        .FromPt = bottomEnd, .ToPt = bEnd,
                        .Offset = New Vector3(0, 0, 0), .Style = "bendDimYL", .Label = ""
                    })
                    yLeftDimDone = True
                End If
            End If
        Next

        ' Added only when it holds segments, and after the mesh, so it follows the mesh in
        ' scene.Objects.
        If bendObj.Segments.Count > 0 Then
            scene.Objects.Add(bendObj)
        End If
    End Sub


    '' ========================================================
    '' 3) Safe JSON readers (AsObjectArray, GetValue, SafeStr, SafeDbl)
    '' ========================================================
    Private Function AsObjectArray(o As Object) As Object()
        ' Accepts both Object() and ArrayList, the ArrayList copied with ToArray; anything else,
        ' including a single scalar, returns Nothing rather than a one-element array.
        If o Is Nothing Then Return Nothing
        Dim arr As Object() = TryCast(o, Object())
        If arr IsNot Nothing Then Return arr
        Dim al = TryCast(o, System.Collections.ArrayList)
        If al IsNot Nothing Then Return al.ToArray()
        Return Nothing
    End Function

    ''' <summary>
    ''' A missing key and a JSON null both return Nothing, so callers cannot tell them apart and
    ''' fall back to their defaults in either case.
    ''' </summary>
    Private Function GetValue(d As Dictionary(Of String, Object), key As String) As Object
        If d Is Nothing Then Return Nothing
        Dim v As Object = Nothing
        If d.TryGetValue(key, v) Then Return v
        Return Nothing
    End Function

    ''' <summary>
    ''' Non-null values are converted with the invariant culture, e.g. 12.5 becomes "12.5" and a
    ''' JSON true becomes "True".
    ''' </summary>
    Private Function SafeStr(o As Object, def As String) As String
        If o Is Nothing Then Return def
        Return Convert.ToString(o, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Values go through a string and NumberStyles.Any, so numeric types, numeric strings and forms
    ''' such as "1,000" or "1e3" are accepted; a Boolean or unparseable text returns def.
    ''' </summary>
    Private Function SafeDbl(o As Object, def As Double) As Double
        If o Is Nothing Then Return def
        Dim res As Double
        Dim s As String = Convert.ToString(o, CultureInfo.InvariantCulture)
        If Double.TryParse(s, NumberStyles.Any, CultureInfo.InvariantCulture, res) Then Return res
        Return def
    End Function

    ' ===== helper: parse arrays into Vector3 =====
    Private Function ParseVec3(o As Object) As Vector3
        ' Needs at least three entries; extra ones are ignored, each bad entry reads as 0, and a
        ' missing or non-array value gives the zero vector.
        Dim a = AsObjectArray(o)
        If a IsNot Nothing AndAlso a.Length >= 3 Then
            Return New Vector3(SafeDbl(a(0), 0.0),
                               SafeDbl(a(1), 0.0),
                               SafeDbl(a(2), 0.0))
        End If
        Return New Vector3(0, 0, 0)
    End Function

    ''' <summary>
    ''' Updates cnt in rebardoublemesh shape sections, based on JSON.
    ''' Works on raw JSON (without changing scene model).
    ''' </summary>
    Public Function UpdateRebarDoubleMeshCntFields(ByVal json As String) As String
        ' Edits the deserialised dictionaries in place and serialises them again; only when
        ' "objects" is absent or not an array is the original string returned untouched. Objects
        ' of other types pass through, but the whole text is re-serialised, so its formatting may
        ' differ from the input.
        If json Is Nothing Then Throw New ArgumentNullException(NameOf(json))

        Dim ser As New JavaScriptSerializer()
        ser.MaxJsonLength = Integer.MaxValue
        Dim root = ser.Deserialize(Of Dictionary(Of String, Object))(json)

        Dim rootValue As Object = Nothing
        If Not root.TryGetValue("objects", rootValue) Then Return json

        Dim objects = AsObjectArray(rootValue)
        If objects Is Nothing Then Return json

        For Each obj In objects
            Dim od = TryCast(obj, Dictionary(Of String, Object))
            If od Is Nothing Then Continue For
            ' Only rebardoublemesh entries with both a shape object and a meshSections array get
            ' cnt fields; the single meshSection key is not read here.
            If SafeStr(GetValue(od, "type"), "").ToLowerInvariant() <> "rebardoublemesh" Then Continue For

            Dim shape = TryCast(GetValue(od, "shape"), Dictionary(Of String, Object))
            Dim sections = AsObjectArray(GetValue(od, "meshSections"))
            If shape Is Nothing OrElse sections Is Nothing Then Continue For

            Dim psiaTotal As Double = SafeDbl(GetValue(shape, "psia"), 0.0)
            Dim qtwTotal As Integer = CInt(SafeDbl(GetValue(shape, "qtw"), 0.0))

            Dim kozU As Double = SafeDbl(GetValue(shape, "kozU"), 0.0)
            Dim kozD As Double = SafeDbl(GetValue(shape, "kozD"), 0.0)
            Dim aTotalMm As Double = 0.0
            For Each s In sections
                Dim sec = TryCast(s, Dictionary(Of String, Object))
                If sec Is Nothing Then Continue For
                ' Unlike LoadFromJson, the first A01 section found is used rather than the
                ' longest, and its name is compared without trimming.
                If String.Equals(SafeStr(GetValue(sec, "section"), ""), "A01", StringComparison.OrdinalIgnoreCase) Then
                    aTotalMm = SafeDbl(GetValue(sec, "lngth"), 0.0)
                    Exit For
                End If
            Next

            Dim netA As Double = aTotalMm - (kozU + kozD)
            If netA < 0.0 Then netA = 0.0

            ' Same fill-in rule as the shape psia at load time, except that a zero net height
            ' still gives a count of 1, and a count still zero or negative becomes 1 below.
            ' Example: lngth 1000, koz 50 and 50, psia 100, qtw 0 gives cnt 10.
            If psiaTotal > 0.0001 AndAlso qtwTotal = 0 Then
                If netA > 0.0001 Then
                    qtwTotal = CInt(Math.Floor(netA / psiaTotal)) + 1
                Else
                    qtwTotal = 1
                End If
            ElseIf qtwTotal > 0 AndAlso psiaTotal <= 0.0001 AndAlso netA > 0.0001 Then
                psiaTotal = netA / qtwTotal
            End If
            If qtwTotal <= 0 Then qtwTotal = 1
            shape("cnt") = qtwTotal

            ' Section counts take the shape's A01, A02 and A03 values as leg lengths, not each
            ' section's own lngth.
            Dim eVertical As Double = SafeDbl(GetValue(shape, "A01"), 0.0)
            Dim eHorizontal As Double = SafeDbl(GetValue(shape, "A02"), 0.0)
            Dim eClosing As Double = SafeDbl(GetValue(shape, "A03"), 0.0)

            For Each s In sections
                Dim sec = TryCast(s, Dictionary(Of String, Object))
                If sec Is Nothing Then Continue For

                Dim sectionName As String = SafeStr(GetValue(sec, "section"), "")
                Dim insideKoz As Double = SafeDbl(GetValue(sec, "inside_koz"), 0.0)
                Dim outsideKoz As Double = SafeDbl(GetValue(sec, "outside_koz"), 0.0)
                Dim sectionPsia As Double = SafeDbl(GetValue(sec, "psia"), 0.0)

                Dim sectionTotal As Double = 0.0
                ' Names are upper-cased but not trimmed; an unmatched name gets a total of 0, so
                ' its net is 0 and ComputeBarCount returns 1.
                Select Case sectionName.ToUpperInvariant()
                    Case "A01" : sectionTotal = eVertical
                    Case "A02" : sectionTotal = eHorizontal
                    Case "A03" : sectionTotal = eClosing
                    Case Else : sectionTotal = 0.0
                End Select

                Dim net As Double = sectionTotal - (insideKoz + outsideKoz)
                If net < 0.0 Then net = 0.0

                ' Example: A02 600 with koz 50 and 50 and psia 100 gives net 500 and cnt 6; a zero
                ' psia gives 1.
                Dim sectionQtw As Integer = ComputeBarCount(net, sectionPsia)
                sec("cnt") = sectionQtw
            Next
        Next

        ' The serializer writes compact JSON, and the cnt values added above are written as
        ' integers.
        Return ser.Serialize(root)
    End Function


End Module

End Namespace
