/*
 * Holds one answer control of a question: its control type name, value, answer property, validator
 * text and a table of named properties. The type name is parsed case-insensitively into
 * enumAnswerControlTypes. That value drives both CreateAnswerControl, which builds and initializes
 * the matching WinForms control, and the lazily built PropertiesDesigner. ToXML writes the answer
 * back as a ctl element, and once a designer exists it supplies the property XML instead of the
 * table. Copy clones the data fields and the table but not the designer.
 */
using System;
using System.Collections;
using System.Security;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend
{
    public class DQAnswer
    {

        private string _SKSCode;
        internal int ControlIndex;
        internal string AnswerControlType;
        internal string AnswerProperty;
        internal string AnswerValue;
        /// <summary>
        /// Maps property name to value. AddProperty stores the values as strings, and they are read
        /// back with string casts.
        /// </summary>
        internal Hashtable AnswerControlProperties;
        internal string validators;


        /// <summary>
        /// Built on the first read of PropertiesDesigner and kept for the life of the answer.
        /// </summary>
        private PropertyBase _PropertiesDesigner;



        public string SKSCode
        {
            get
            {
                return _SKSCode;
            }
            set
            {
                _SKSCode = value;
            }
        }


        #region Constructors
        public DQAnswer()
        {
            ControlIndex = 0;
            AnswerControlProperties = new Hashtable();
        }

        #endregion
        /// <summary>
        /// Parsing ignores case, so "textbox" and "TextBox" both give TextBox; a name matching no
        /// member makes Enum.Parse throw ArgumentException.
        /// </summary>
        internal enumAnswerControlTypes GetAnswerControlType()
        {
            return (enumAnswerControlTypes)Enum.Parse(typeof(enumAnswerControlTypes), this.AnswerControlType, true);
        }

        /// <summary>
        /// For each stored property, the control's current value is fetched through
        /// DynamicSchemaHelper and its runtime type decides the conversion. The stored string is
        /// passed to DynamicCast with that type, and the result is set back on the control. For
        /// example, a stored "120" for a property now holding an int is converted with int's type.
        /// </summary>
        private void AssignPropertyValues(Control c)
        {
            Console.WriteLine(c.GetType().ToString());

            IEnumerator keysEnumerator = this.AnswerControlProperties.Keys.GetEnumerator();
            while (keysEnumerator.MoveNext())
            {
                string key = (string)keysEnumerator.Current;
                string val = (string)this.AnswerControlProperties[key];
                object pi = DynamicSchemaHelper.GetProperty(c, key);

                Console.WriteLine(pi.GetType().ToString());
                DynamicSchemaHelper.SetProperty(c, key, DynamicSchemaHelper.DynamicCast(val, pi.GetType()));
            }//while
        }//func

        internal void AddProperty(string name, string value)
        {
            // Assigning through the indexer adds a new name or replaces the value of an existing
            // one.
            AnswerControlProperties[name] = value;
        }

        /// <summary>
        /// Builds one property element per table entry in the table's iteration order, with names
        /// and values unescaped. Testing PropertiesDesigner runs its lazy getter, which creates the
        /// designer from this table on first access. So whenever a designer results, its ToXML
        /// replaces the string built above.
        /// </summary>
        private string GetXMLStringForProperties()
        {
            string _questionprop = "<property><name>{0}</name><value>{1}</value></property>";
            string allprops = "";
            foreach (DictionaryEntry de in AnswerControlProperties)
            {
                var key = (string)de.Key; var value = (string)de.Value;

                allprops += (string.Format(_questionprop, key, value));
            }
            if (PropertiesDesigner != null)
            {
                allprops = PropertiesDesigner.ToXML();
            }
            return allprops;
        }

        /// <summary>
        /// Only the value and the validators pass through SecurityElement.Escape, so a value a&lt;b
        /// is written as a&amp;lt;b. The type, the answer property and the property XML are
        /// inserted as they are, with the property XML on its own line after the value.
        /// </summary>
        public string ToXML()
        {
            string _answer = "<ctl><type>{0}</type><ansprop>{1}</ansprop><value>{2}</value>\r\n{3}<validators>{4}</validators></ctl>";
            string allprops = GetXMLStringForProperties();

            return string.Format(_answer, new object[] { AnswerControlType, AnswerProperty, SecurityElement.Escape(AnswerValue), allprops, SecurityElement.Escape(validators) });
        }



        /// <summary>
        /// Each string field must be non-null, since string.Copy throws on null. Properties are
        /// copied key by key through ToString. The designer is left unset, so the copy builds its
        /// own from the copied table when first asked.
        /// </summary>
        public static DQAnswer Copy(DQAnswer what)
        {
            var answer = new DQAnswer();
            answer.AnswerControlType = string.Copy(what.AnswerControlType);
            answer.AnswerProperty = string.Copy(what.AnswerProperty);
            answer.AnswerValue = string.Copy(what.AnswerValue.ToString());
            answer.SKSCode = string.Copy(what.SKSCode);
            answer.validators = string.Copy(what.validators);
            answer.ControlIndex = what.ControlIndex;

            foreach (DictionaryEntry key in what.AnswerControlProperties)
            {
                answer.AddProperty(key.Key.ToString(), key.Value.ToString());
            }

            return answer;
        }

        /// <summary>
        /// Creates the answer control matching the answer control type and initializes it with this answer.
        /// </summary>
        internal Control CreateAnswerControl(bool bDesignMode)
        {
            // Several types share one host class and differ only by the string passed to its
            // constructor. A type with no case here leaves control null, so setting IsDesignMode
            // below throws NullReferenceException.
            ICustomAnswerControl control = null;

            switch (GetAnswerControlType())
            {
                case enumAnswerControlTypes.CheckBox:
                    control = new CheckBoxesGroup();
                    break;
                case enumAnswerControlTypes.ComboBox:
                    control = new DynamicComboBox();
                    break;
                case enumAnswerControlTypes.RadioButtonsGroup:
                    control = new RadioButtonsGroup();
                    break;
                case enumAnswerControlTypes.TextBox:
                    control = new DynamicTextBox();
                    break;
                case enumAnswerControlTypes.ToothGridRow:
                    control = new ToothCardAnswersControl();
                    break;
                case enumAnswerControlTypes.InputField:
                    control = new DynamicInputField();
                    break;
                case enumAnswerControlTypes.BitmapEditor:
                    control = new DynamicBitmapEditor();
                    break;

                case enumAnswerControlTypes.RichTextEditor:
                    control = new DynamicRichTextEditor();
                    break;

                case enumAnswerControlTypes.Label:
                    control = new DynamicLabel();
                    break;

                case enumAnswerControlTypes.Poche:
                    control = new DynamicUIPHostBase("M4003");
                    break;

                case enumAnswerControlTypes.VAS:
                    control = new DynamicUIPHostBase("M4014");
                    break;

                case enumAnswerControlTypes.GrowthChart:
                    control = new DynamicUIPHostBase("M4016");
                    break;
                
                case enumAnswerControlTypes.XRaySchema:
                    control = new DynamicUIPHostBase("M5015D");
                    break;

                case enumAnswerControlTypes.TAKXRay:
                    control = new DynamicUIPHostBase("M5016");
                    break;

                case enumAnswerControlTypes.DateTime:
                    control = new DynamicDatePicker();
                    break;

                case enumAnswerControlTypes.SchemaButton:
                    control = new DynamicSchemaButton();
                    break;

                case enumAnswerControlTypes.ToothDiagram:
                    control = new DynamicUIPHostReadOnly("M200");
                    break;
                case enumAnswerControlTypes.JournalView:
                    control = new DynamicJournalView();
                    break;
                case enumAnswerControlTypes.DocumentStore:
                    control = new DynamicUIPHostReadOnly("M100");
                    break;
                case enumAnswerControlTypes.Ortovisitation:
                    control = new DynamicUIPHostReadOnly("M10310");
                    break;
            }


            // Design mode is set before Initialize receives this answer.
            control.IsDesignMode = bDesignMode;
            control.Initialize(this);






            (control as Control).Tag = this;
            // The answer was stored in the control's Tag, so code that holds only the control can
            // get back to its definition.
            return control as Control;
        }

        /// <summary>
        /// Created once, on first access, from the current property table. CheckBox shares
        /// RadioButtonGroupProperties with RadioButtonsGroup, and every host-based type shares
        /// GenericUIPProperties. Properties added later through AddProperty go only to the table,
        /// not to an existing designer.
        /// </summary>
        public PropertyBase PropertiesDesigner
        {
            get
            {

                if (_PropertiesDesigner == null)
                {


                    switch (GetAnswerControlType())
                    {
                        case enumAnswerControlTypes.CheckBox:
                            _PropertiesDesigner = new RadioButtonGroupProperties();
                            break;
                        case enumAnswerControlTypes.ComboBox:
                            _PropertiesDesigner = new ComboBoxProperties();
                            break;
                        case enumAnswerControlTypes.RadioButtonsGroup:
                            _PropertiesDesigner = new RadioButtonGroupProperties();
                            break;
                        case enumAnswerControlTypes.TextBox:
                            _PropertiesDesigner = new TextBoxProperties();
                            break;
                        case enumAnswerControlTypes.ToothGridRow:
                            _PropertiesDesigner = new ToothGridProperties();
                            break;
                        case enumAnswerControlTypes.InputField:
                            _PropertiesDesigner = new InputFieldProperties();
                            break;
                        case enumAnswerControlTypes.BitmapEditor:
                            _PropertiesDesigner = new BitmapEditorProperties();
                            break;

                        case enumAnswerControlTypes.RichTextEditor:
                            _PropertiesDesigner = new RichTextEditorProperties();
                            break;

                        case enumAnswerControlTypes.Label:
                            _PropertiesDesigner = new LabelProperties();
                            break;

                        case enumAnswerControlTypes.Poche:
                        case enumAnswerControlTypes.VAS:
                        case enumAnswerControlTypes.GrowthChart:
                        case enumAnswerControlTypes.XRaySchema:
                        case enumAnswerControlTypes.TAKXRay:
                        case enumAnswerControlTypes.ToothDiagram:
                        case enumAnswerControlTypes.DocumentStore:
                        case enumAnswerControlTypes.Ortovisitation:
                            _PropertiesDesigner = new GenericUIPProperties();
                            break;

                        case enumAnswerControlTypes.DateTime:
                            _PropertiesDesigner = new DatePickerProperties();
                            break;

                        case enumAnswerControlTypes.SchemaButton:
                            _PropertiesDesigner = new SchemaButtonProperties();
                            break;

                        case enumAnswerControlTypes.JournalView:
                            _PropertiesDesigner = new JournalViewProperties();
                            break;
                    }

                    // A type with no case above leaves the field null, and this call then throws
                    // NullReferenceException.
                    _PropertiesDesigner.InitProperties(AnswerControlProperties);
                }
                return _PropertiesDesigner;
            }



        }
    }
}
