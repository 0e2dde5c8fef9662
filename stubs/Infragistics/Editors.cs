// Stand-in for the Infragistics WinForms controls: editors, labels, buttons and group boxes, handed to WinForms controls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace Infragistics.Win
{
    /// <summary>The editor behind an editor button or a grid cell: reads and writes the edited value.</summary>
    public class EmbeddableEditorBase
    {
        private readonly Func<object> m_get;
        private readonly Action<object> m_set;

        internal EmbeddableEditorBase(Func<object> get, Action<object> set)
        {
            m_get = get;
            m_set = set;
        }

        public object Value { get { return m_get(); } set { m_set(value); } }

        /// <summary>
        /// Does nothing and always returns true, because no edit mode is kept here. Infragistics
        /// leaves edit mode, applying or dropping the changes as asked, and can report that it did
        /// not exit.
        /// </summary>
        public bool ExitEditMode(bool forceExit, bool applyChanges) { return true; }
    }

    public class DateTimeEditor : EmbeddableEditorBase
    {
        internal DateTimeEditor(Func<object> get, Action<object> set) : base(get, set) { }
    }

    public class ValueListItem
    {
        public object DataValue { get; set; }
        public object Tag { get; set; }
        public override string ToString() { return DataValue == null ? "" : DataValue.ToString(); }
    }

    public class ValueListItemsCollection : IEnumerable<ValueListItem>
    {
        private readonly List<ValueListItem> m_items = new List<ValueListItem>();

        public int Count { get { return m_items.Count; } }
        public ValueListItem this[int index] { get { return m_items[index]; } }
        public ValueListItem Add(object dataValue) { return Add(new ValueListItem { DataValue = dataValue }); }
        public ValueListItem Add(ValueListItem item) { m_items.Add(item); return item; }
        public void Clear() { m_items.Clear(); }

        public IEnumerator<ValueListItem> GetEnumerator() { return m_items.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>The values offered in a cell's drop-down list.</summary>
    public class ValueList
    {
        internal ValueList(string key)
        {
            Key = key;
            ValueListItems = new ValueListItemsCollection();
        }

        internal string Key { get; private set; }
        public ValueListItemsCollection ValueListItems { get; private set; }
    }

    public class ValueListsCollection
    {
        private readonly List<ValueList> m_lists = new List<ValueList>();

        public ValueList this[string key] { get { return m_lists.Find(l => l.Key == key); } }
        public bool Exists(string key) { return this[key] != null; }

        public ValueList Add(string key)
        {
            ValueList list = new ValueList(key);
            m_lists.Add(list);
            return list;
        }
    }
}

namespace Infragistics.Win.UltraWinEditors
{
    public delegate void EditorButtonEventHandler(object sender, EditorButtonEventArgs e);
    public delegate void BeforeEditorButtonDropDownEventHandler(object sender, BeforeEditorButtonDropDownEventArgs e);

    public class EditorButtonEventArgs : EventArgs
    {
        public EditorButtonEventArgs(EditorButtonBase button, object context)
        {
            Button = button;
            Context = context;
        }

        public EditorButtonBase Button { get; private set; }
        /// <summary>The grid cell whose editor the button belongs to, or null for a stand-alone editor.</summary>
        public object Context { get; private set; }
    }

    public class BeforeEditorButtonDropDownEventArgs : CancelEventArgs { }

    /// <summary>A button shown in an editor; Editor reads and writes the value it edits.</summary>
    public abstract class EditorButtonBase
    {
        internal Button Button;

        public string Key { get; set; }
        public object Tag { get; set; }
        public EmbeddableEditorBase Editor { get; internal set; }
        public int WidthResolved { get { return Button == null ? 18 : Button.Width; } }
        internal virtual void OnClick(UltraTextEditor owner) { owner.RaiseEditorButtonClick(this); }
    }

    public class EditorButton : EditorButtonBase
    {
        public string Text { get; set; }
    }

    public class StateEditorButton : EditorButtonBase
    {
        public bool Checked { get; set; }
    }

    /// <summary>A button that drops its Control down below the editor.</summary>
    public class DropDownEditorButton : EditorButtonBase
    {
        private static readonly ConditionalWeakTable<Control, DropDownEditorButton> s_buttons = new ConditionalWeakTable<Control, DropDownEditorButton>();
        private Control m_control;
        private ToolStripDropDown m_dropDown;
        internal UltraTextEditor Owner;

        public DropDownEditorButton(string key) { Key = key; }

        public event BeforeEditorButtonDropDownEventHandler BeforeDropDown;
        public event EditorButtonEventHandler AfterCloseUp;

        public Size PreferredDropDownSize { get; set; }

        public Control Control
        {
            get { return m_control; }
            set
            {
                m_control = value;
                s_buttons.Remove(value);
                s_buttons.Add(value, this);
                value.Visible = false;
            }
        }

        public static DropDownEditorButton FromControl(Control control)
        {
            DropDownEditorButton button;
            return control != null && s_buttons.TryGetValue(control, out button) ? button : null;
        }

        public void DropDown()
        {
            BeforeEditorButtonDropDownEventArgs e = new BeforeEditorButtonDropDownEventArgs();
            if (BeforeDropDown != null)
                BeforeDropDown(this, e);
            if (e.Cancel || m_control == null || Owner == null)
                return;
            m_dropDown = new ToolStripDropDown { Padding = Padding.Empty };
            m_control.Visible = true;
            // The drop-down takes the size of the control itself, with PreferredDropDownSize not
            // used, unlike Infragistics, which sizes the drop-down by that setting.
            m_dropDown.Items.Add(new ToolStripControlHost(m_control) { AutoSize = false, Size = m_control.Size, Margin = Padding.Empty, Padding = Padding.Empty });
            m_dropDown.Closed += delegate
            {
                if (AfterCloseUp != null)
                    AfterCloseUp(this, new EditorButtonEventArgs(this, null));
            };
            m_dropDown.Show(Owner, new Point(0, Owner.Height));
        }

        public void CloseUp()
        {
            if (m_dropDown != null)
                m_dropDown.Close();
        }

        internal override void OnClick(UltraTextEditor owner) { DropDown(); }
    }

    public class EditorButtonsCollection : IEnumerable<EditorButtonBase>
    {
        private readonly List<EditorButtonBase> m_buttons = new List<EditorButtonBase>();
        private readonly Control m_owner;
        private readonly DockStyle m_side;

        internal EditorButtonsCollection(Control owner, DockStyle side)
        {
            m_owner = owner;
            m_side = side;
        }

        internal int Count { get { return m_buttons.Count; } }
        internal EditorButtonBase this[int index] { get { return m_buttons[index]; } }
        public EditorButtonBase this[string key] { get { return m_buttons.Find(b => b.Key == key); } }

        public void Add(EditorButtonBase button)
        {
            m_buttons.Add(button);
            UltraTextEditor editor = m_owner as UltraTextEditor;
            if (editor != null)
                editor.AddButton(button, m_side);
            UltraDateTimeEditor dateEditor = m_owner as UltraDateTimeEditor;
            if (dateEditor != null && button is StateEditorButton)
                dateEditor.ShowCheckBox = true;
        }

        public IEnumerator<EditorButtonBase> GetEnumerator() { return m_buttons.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>A text box whose editor buttons are buttons docked inside it.</summary>
    public class UltraTextEditor : TextBox, ISupportInitialize
    {
        public event EditorButtonEventHandler EditorButtonClick;

        public UltraTextEditor()
        {
            ButtonsRight = new EditorButtonsCollection(this, DockStyle.Right);
        }

        public EditorButtonsCollection ButtonsRight { get; private set; }
        public Appearance Appearance { get; set; }

        internal void AddButton(EditorButtonBase button, DockStyle side)
        {
            button.Editor = new EmbeddableEditorBase(() => Text, v => Text = v == null ? "" : v.ToString());
            EditorButton textButton = button as EditorButton;
            button.Button = new Button { Dock = side, Width = 18, Text = textButton != null ? textButton.Text : button is DropDownEditorButton ? "v" : "", Cursor = Cursors.Default };
            button.Button.Click += delegate { button.OnClick(this); };
            DropDownEditorButton dropDown = button as DropDownEditorButton;
            if (dropDown != null)
                dropDown.Owner = this;
            Controls.Add(button.Button);
        }

        internal void RaiseEditorButtonClick(EditorButtonBase button)
        {
            RaiseEditorButtonClick(button, null);
        }

        /// <summary>Raises EditorButtonClick; a grid passes the cell whose value the button edits.</summary>
        internal void RaiseEditorButtonClick(EditorButtonBase button, object context)
        {
            if (EditorButtonClick != null)
                EditorButtonClick(this, new EditorButtonEventArgs(button, context));
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraComboEditor : ComboBox
    {
        public new DropDownStyle DropDownStyle
        {
            get { return base.DropDownStyle == ComboBoxStyle.DropDownList ? Win.DropDownStyle.DropDownList : Win.DropDownStyle.Default; }
            set { base.DropDownStyle = value == Win.DropDownStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; }
        }
    }

    /// <summary>A date picker; a state button on the left shows as its check box.</summary>
    public class UltraDateTimeEditor : DateTimePicker
    {
        public event EditorButtonEventHandler AfterEditorButtonCheckStateChanged;

        public UltraDateTimeEditor()
        {
            ButtonsLeft = new EditorButtonsCollection(this, DockStyle.Left);
        }

        public EditorButtonsCollection ButtonsLeft { get; private set; }
        public DateTime DateTime { get { return Value; } set { Value = value; } }

        protected override void OnValueChanged(EventArgs e)
        {
            base.OnValueChanged(e);
            StateEditorButton button = ButtonsLeft.Count > 0 ? ButtonsLeft[0] as StateEditorButton : null;
            if (button == null || button.Checked == Checked)
                return;
            button.Checked = Checked;
            button.Editor = new DateTimeEditor(() => Checked ? (object)Value : null, v => { if (v is DateTime) Value = (DateTime)v; });
            if (AfterEditorButtonCheckStateChanged != null)
                AfterEditorButtonCheckStateChanged(this, new EditorButtonEventArgs(button, null));
        }
    }

    public class UltraCheckEditor : CheckBox, ISupportInitialize
    {
        public Color BackColorInternal { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.Misc
{
    public enum GroupBoxViewStyle { Office2007 }

    public class UltraLabel : Label
    {
        private Appearance m_appearance;

        public Color BackColorInternal { get; set; }

        public Appearance Appearance
        {
            get { return m_appearance; }
            set
            {
                m_appearance = value;
                // Only the horizontal alignment of the appearance is applied here, whereas
                // Infragistics also draws the appearance's colors and image on the label.
                if (value != null && value.TextHAlign != HAlign.Default)
                    TextAlign = value.TextHAlign == HAlign.Left ? ContentAlignment.MiddleLeft : value.TextHAlign == HAlign.Right ? ContentAlignment.MiddleRight : ContentAlignment.MiddleCenter;
            }
        }
    }

    public class UltraButton : Button
    {
        private Appearance m_appearance;

        /// <summary>The space around the button's content, as a width and height.</summary>
        public new System.Drawing.Size Padding
        {
            get { return new System.Drawing.Size(base.Padding.Left, base.Padding.Top); }
            set { base.Padding = new Padding(value.Width, value.Height, value.Width, value.Height); }
        }

        public Appearance Appearance
        {
            get { return m_appearance; }
            set
            {
                m_appearance = value;
                // Only the image and a non-empty back color of the appearance are applied here;
                // Infragistics applies the rest of the appearance as well.
                Image = Appearance.ImageOf(value);
                if (value != null && !value.BackColor.IsEmpty)
                    BackColor = value.BackColor;
            }
        }

        /// <summary>
        /// Kept only. The button keeps its WinForms look here, with no hot-tracking or pressed
        /// appearance, unlike the styles Infragistics draws.
        /// </summary>
        public UIElementButtonStyle ButtonStyle { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool AcceptsFocus { get; set; }
        public bool ShowOutline { get; set; }
        public DefaultableBoolean UseHotTracking { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public Appearance HotTrackAppearance { get; set; }
        public Appearance PressedAppearance { get; set; }
    }

    public class UltraGroupBox : GroupBox, ISupportInitialize
    {
        public bool SupportThemes { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraExpandableGroupBoxPanel : Panel { }

    /// <summary>A group box whose contents sit in Panel.</summary>
    public class UltraExpandableGroupBox : GroupBox
    {
        /// <summary>
        /// The box cannot expand or collapse here, and its panel always shows, whereas Infragistics
        /// lets the box collapse to its header.
        /// </summary>
        public UltraExpandableGroupBox()
        {
            Panel = new UltraExpandableGroupBoxPanel { Dock = DockStyle.Fill };
            Controls.Add(Panel);
        }

        public UltraExpandableGroupBoxPanel Panel { get; private set; }
        public GroupBoxViewStyle ViewStyle { get; set; }
    }
}

namespace Infragistics.Win.UltraWinSchedule
{
    /// <summary>A date picker whose Value is an object holding a DateTime.</summary>
    public class UltraCalendarCombo : DateTimePicker, ISupportInitialize
    {
        public UltraCalendarCombo() { DateButtons = new List<CalendarCombo.DateButton>(); }

        /// <summary>
        /// A null Value fails here on the unboxing to DateTime, while Infragistics takes null as no
        /// date.
        /// </summary>
        public new object Value { get { return base.Value; } set { base.Value = (DateTime)value; } }
        /// <summary>
        /// Kept only. No date buttons appear in the drop-down here, and SpinButtonsVisible shows no
        /// spin buttons, unlike Infragistics.
        /// </summary>
        public List<CalendarCombo.DateButton> DateButtons { get; private set; }
        public int NonAutoSizeHeight { get; set; }
        public bool SpinButtonsVisible { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace Infragistics.Win.UltraWinSchedule.CalendarCombo
{
    public class DateButton { }
}
