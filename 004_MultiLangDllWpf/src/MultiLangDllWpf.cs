/*
 * Applies translated text to WPF elements that carry a "Mu" attached property naming one of their
 * writable CLR properties. Entry calls pick a root element, optionally widening it to the hosting
 * Window. They then walk the tree recursively, reaching logical children, visual children and side
 * collections such as columns, popups, menus, tooltips, resources and items. For every marked
 * element, the resource key is the "MuId" value or an MD5 hex digest of the property's first-seen
 * text. The key is looked up in a ResourceManager, and the original text is kept whenever no
 * translation comes back. A static visited set shared by all calls is cleared at the start of each
 * scan and stops repeat visits.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Reflection;
using System.Resources;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Media;
using System.Windows.Media.Media3D;
using System.Windows.Controls.Primitives;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace MultiLangDllWpf
{
    /// <summary>
    /// Holds the attached properties, the shared visited set and the traversal; all members are
    /// static, so no instance is ever needed.
    /// </summary>
    public class MultiLangResourceApplier
    {
        /// <summary>
        /// Holds the name of the CLR property to translate, such as "Content" or "Header"; its
        /// default is an empty string, which SetResource treats as "not marked".
        /// </summary>
        public static readonly DependencyProperty MuProperty = DependencyProperty.RegisterAttached("Mu", typeof(string), typeof(MultiLangResourceApplier), new PropertyMetadata(string.Empty));
        /// <summary>
        /// Optional explicit resource key; when empty, the key falls back to the MD5 digest of the
        /// original text.
        /// </summary>
        public static readonly DependencyProperty MuIdProperty = DependencyProperty.RegisterAttached("MuId", typeof(string), typeof(MultiLangResourceApplier), new PropertyMetadata(string.Empty));
        
        /// <summary>
        /// Caches the untranslated text the first time an element is processed, so a later scan in
        /// another UI culture translates from the source text rather than from an earlier
        /// translation; its default of null marks "not yet captured".
        /// </summary>
        private static readonly DependencyProperty OriginalContentProperty = DependencyProperty.RegisterAttached("OriginalContent", typeof(string), typeof(MultiLangResourceApplier), new PropertyMetadata(null));

        // Track processed objects to prevent infinite loops in circular references
        private static readonly HashSet<DependencyObject> ProcessedObjects = new HashSet<DependencyObject>();

        public static void SetMu(DependencyObject e, string v) { e.SetValue(MuProperty, v); }
        public static string GetMu(DependencyObject e) { return (string)e.GetValue(MuProperty); }
        public static void SetMuId(DependencyObject e, string v) { e.SetValue(MuIdProperty, v); }
        public static string GetMuId(DependencyObject e) { return (string)e.GetValue(MuIdProperty); }

        /// <summary>
        /// General function: Process all controls marked with ComboBox1.Mu="text" (public attribute, can be accessed by other programs) in the form
        /// </summary>
        /// <param name="container">Form or control</param>
        /// <param name="IsUseParentWindow">True: Process the main window. False: Search from the specified control.</param>
        public static void ApplyResource(ref DependencyObject container, bool IsUseParentWindow = true)
        {
            Assembly assembly = Assembly.GetEntryAssembly();
            // The resource base name is the entry assembly's simple name plus ".QMuWpfCustomTran",
            // so the lookup reads resources embedded in the executable, not in this library.
            ResourceManager resourceManager = new ResourceManager($"{assembly.GetName().Name}.QMuWpfCustomTran", assembly);
            MultiLangResourceApplier.ApplyResource(ref container, ref resourceManager, IsUseParentWindow);
        }

        /// <summary>
        /// The container is never reassigned here, so passing it by ref has no effect on the
        /// caller's variable.
        /// </summary>
        public static void ApplyResource(ref DependencyObject container, ref ResourceManager rm, bool IsUseParentWindow = true)
        {
            DependencyObject root = container;
            if (IsUseParentWindow)
            {
                try
                {
                    // Only Page and UserControl are widened to their hosting Window; any other
                    // container, including a Window itself, is scanned as given.
                    if (container is Page) root = Window.GetWindow(container);
                    else if (container is UserControl) root = Window.GetWindow(container);
                    else
                    {
                        root = container;
                    }
                }
                catch (Exception ex)
                {
                    // Setting and then clearing the Visual Basic runtime error state means any
                    // failure here is swallowed, and the code continues with the fallback below;
                    // the same pattern recurs in each catch in this file.
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }
                // Window.GetWindow returns null for an element not yet hosted in a window, so the
                // scan falls back to the passed container.
                if (root == null) root = container;
            }

            ScanEverything(root, ref rm);
        }

        private static void ScanEverything(DependencyObject root, ref ResourceManager rm)
        {
            if (root == null) return;
            // The visited set is static and shared, so it must be cleared before each scan;
            // otherwise objects seen in an earlier scan would be skipped.
            ProcessedObjects.Clear();
            TraverseRecursive(root, ref rm);
        }

        private static void TraverseRecursive(DependencyObject obj, ref ResourceManager rm)
        {
            // Adding before descending means an element reached twice, such as a ContentControl's
            // content that is also its logical child, is processed only once, and cycles cannot
            // recurse forever.
            if (obj == null || ProcessedObjects.Contains(obj)) return;
            ProcessedObjects.Add(obj);

            // Try to apply translation to this object if it has the Mu property
            try
            {
                // We check 'Mu' property on the object itself
                string MuValue = GetMu(obj);
                // Because the default value is an empty string, this call is made for almost every
                // object; SetResource itself returns early when the value is empty.
                if (MuValue != null)
                {
                    SetResource(obj, rm);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // --- SPECIAL HANDLERS FOR COLLECTIONS (Lost in Logical Tree) ---

            // 1. DataGrid Columns
            try
            {
                // DataGrid columns are not elements of the logical or visual tree, so their
                // headers would be missed without this explicit walk.
                if (obj is DataGrid)
                {
                    DataGrid dg = (DataGrid)obj;
                    foreach (var column in dg.Columns)
                    {
                        TraverseRecursive(column, ref rm);
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // 2. GridView Columns (Direct GridView)
            try
            {
                // GridView and its columns are also outside the element trees and are reached only
                // through explicit enumeration.
                if (obj is GridView)
                {
                    GridView gv = (GridView)obj;
                    foreach (var column in gv.Columns)
                    {
                        TraverseRecursive(column, ref rm);
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // ListView usually has View = GridView which is handled above, but for safety:
            try
            {
                // Enters a ListView's GridView directly; if the GridView was already visited, the
                // visited set makes this a no-op.
                if (obj is ListView)
                {
                    ListView lv = (ListView)obj;
                    if (lv.View is GridView)
                    {
                        GridView gv = (GridView)lv.View;
                        foreach (var column in gv.Columns)
                        {
                            TraverseRecursive(column, ref rm);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // 3. Popups
            try
            {
                // A popup's child lives in a separate visual tree, so the ordinary visual walk
                // from the Popup does not reach it.
                if (obj is Popup)
                {
                    TraverseRecursive(((Popup)obj).Child, ref rm);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // 3b. FrameworkElement Specific (ContextMenu, ToolTip, Resources)
            try
            {
                if (obj is FrameworkElement)
                {
                    FrameworkElement fe = (FrameworkElement)obj;

                    // Context menus and object-valued tooltips are not children of their owner, so
                    // each is scanned as its own root.
                    if (fe.ContextMenu != null)
                        TraverseRecursive(fe.ContextMenu, ref rm);

                    if (fe.ToolTip != null && fe.ToolTip is DependencyObject)
                        TraverseRecursive((DependencyObject)fe.ToolTip, ref rm);

                    // Each DependencyObject stored as a resource value is scanned, so marked
                    // elements defined in a Resources dictionary are translated too; other values
                    // are ignored.
                    if (fe.Resources != null)
                    {
                        foreach (var resVal in fe.Resources.Values)
                        {
                            if (resVal is DependencyObject)
                            {
                                TraverseRecursive((DependencyObject)resVal, ref rm);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // 3c. ContentControl Specific (Content Presenter, Buttons, Windows, GroupBox)
            try
            {
                // Covers content that is a DependencyObject but not yet part of the visual tree,
                // for example before a template has been applied.
                ContentControl cc = obj as ContentControl;
                if (cc != null && cc.Content != null && cc.Content is DependencyObject)
                {
                    TraverseRecursive((DependencyObject)cc.Content, ref rm);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // 4. AdornerLayer
            try
            {
                // The adorner layer sits above the element rather than below it, so adorners are
                // reached only through this lookup.
                if (obj is Visual)
                {
                    AdornerLayer adornerLayer = AdornerLayer.GetAdornerLayer((Visual)obj);
                    if (adornerLayer != null)
                    {
                        TraverseRecursive(adornerLayer, ref rm);
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // 5. Explicit ItemsControl Item Scanning (ListBox, TreeView, Menu)
            try
            {
                // Only items that are themselves DependencyObjects are walked; data items such as
                // plain strings or model objects are skipped.
                if (obj is ItemsControl)
                {
                    ItemsControl ic = (ItemsControl)obj;
                    foreach (var item in ic.Items)
                    {
                        if (item is DependencyObject)
                        {
                            TraverseRecursive((DependencyObject)item, ref rm);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }


            // --- STANDARD TREE WALKING ---

            // 1. Logical Tree
            try
            {
                // Enumerate logical children
                foreach (var child in LogicalTreeHelper.GetChildren(obj))
                {
                    // Logical children can include non-DependencyObject values such as raw
                    // strings, so the type test filters them out.
                    if (child is DependencyObject)
                    {
                        TraverseRecursive((DependencyObject)child, ref rm);
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // 2. Visual Tree
            if (obj is Visual || obj is Visual3D)
            {
                // Unlike the walks above, this loop has no catch, so an exception thrown here
                // propagates to the caller of ApplyResource.
                int count = VisualTreeHelper.GetChildrenCount(obj);
                for (int i = 0; i < count; i++)
                {
                    TraverseRecursive(VisualTreeHelper.GetChild(obj, i), ref rm);
                }
            }
        }

        private static void SetResource(DependencyObject container, ResourceManager rm)
        {
            if (container == null || rm == null) return;

            try
            {
                string propName = GetMu(container);
                if (!String.IsNullOrEmpty(propName))
                {
                    // Resolves the property by name through reflection on the runtime type, so Mu
                    // must match a public CLR property exactly, not a dependency property field.
                    PropertyInfo p = container.GetType().GetProperty(propName);

                    if (p != null && p.CanWrite)
                    {
                        // Reads the cached text; on a first visit it is null, so the current
                        // property value is converted with ToString and stored before any
                        // translation overwrites it.
                        string origContent = (string)container.GetValue(OriginalContentProperty);

                        if (origContent == null)
                        {
                            object val = p.GetValue(container, null);
                            origContent = (val != null ? val.ToString() : string.Empty);
                            container.SetValue(OriginalContentProperty, origContent);
                        }

                        string id = GetMuId(container);
                        // Without MuId, a Button whose Content is "OK" uses the 32-character
                        // lowercase hex MD5 of the UTF-8 bytes of "OK" as its key, so identical
                        // texts share one entry.
                        if (string.IsNullOrEmpty(id)) id = GetMd5Hash(origContent);

                        string translated = string.Empty;
                        try
                        {
                            // GetString looks up the key in the current UI culture with fallback
                            // to neutral resources; it returns null for an unknown key and throws
                            // if no resource set is found, and both cases fall back below.
                            translated = rm.GetString(id);
                        }
                        catch (Exception)
                        {
                            translated = null;
                        }

                        // A missing or empty translation restores the cached original, so
                        // switching back to a culture with no entry undoes an earlier translation.
                        string finalText = (!String.IsNullOrEmpty(translated) ? translated : origContent);

                        // The value is always a string; if the property type cannot accept a
                        // string, SetValue throws and the outer catch skips the element.
                        p.SetValue(container, finalText, null);
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        private static string GetMd5Hash(string input)
        {
            // Empty text cannot be hashed into a distinct key, so every empty original shares the
            // literal key "EMPTY".
            if (string.IsNullOrEmpty(input)) return "EMPTY";

            using (System.Security.Cryptography.MD5 md5Hash = System.Security.Cryptography.MD5.Create())
            {
                // MD5 yields 16 bytes, and each is written as two lowercase hex digits, giving a
                // 32-character key.
                byte[] data = md5Hash.ComputeHash(System.Text.Encoding.UTF8.GetBytes(input));
                var sb = new System.Text.StringBuilder();
                for (int i = 0; i < data.Length; i++)
                {
                    sb.Append(data[i].ToString("x2"));
                }
                return sb.ToString();
            }
        }
    }

    /// <summary>
    /// Static wrappers that take the container by value, so callers need no ref local; each always
    /// widens to the parent Window.
    /// </summary>
    public static class CrExtensions
    {
        /// <summary>
        /// Just call, no need to use ref object.
        /// </summary>
        /// <param name="container">Form or control</param>
        public static void ApplyResource(DependencyObject container)
        {
            // Builds the same default ResourceManager as the ref overload, so both entry points
            // read the same resources.
            Assembly assembly = Assembly.GetEntryAssembly();
            ResourceManager rm = new ResourceManager($"{assembly.GetName().Name}.QMuWpfCustomTran", assembly);
            MultiLangResourceApplier.ApplyResource(ref container, ref rm, true);
        }

        public static void ApplyResource(DependencyObject container, ResourceManager rm)
        {
            // A caller-supplied ResourceManager lets resources come from an assembly other than
            // the entry assembly.
            MultiLangResourceApplier.ApplyResource(ref container, ref rm, true);
        }
    }
}
