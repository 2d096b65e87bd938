/*
 * Keeps the booking-list status combo boxes for the F7 and F8 views in sync with the user's saved
 * configuration. The SetDefaultStatus methods choose the initial selection, preferring the saved
 * value and falling back to a fixed per-view default. The Handle methods each pair one
 * UserConfiguration property with a setter lambda. Through the shared HandleComboBoxChange, they
 * write a changed selection back and save it.
 */
using System;
using PrireRel.Controls;
using PrireRel.CybeTor.Config;

namespace PrireRel.CybeTor.Booking
{
    public static class BookingStatusComboBoxHelper
    {
        public static void SetDefaultStatusForComboBoxF7(ComboBox comboBox, string value)
        {
            SetDefaultStatuses(comboBox, value, "500");
        }

        public static void SetDefaultStatusForComboBoxF8(ComboBox comboBox, string value)
        {
            SetDefaultStatuses(comboBox, value, "700");
        }

        private static void SetDefaultStatuses(ComboBox comboBox, string value, string defaultValue)
        {
            // The saved value is used only when it is non-empty and still present in the list.
            // Otherwise the view's default is tried, and if that is absent too, the current
            // selection is left as it is.
            if (string.IsNullOrEmpty(value) == false && comboBox.ContainsValue(value))
            {
                comboBox.SelectedValue = value;
            }
            else if (comboBox.ContainsValue(defaultValue))
            {
                comboBox.SelectedValue = defaultValue;
            }
        }

        public static void HandleF7ComboBoxChangeSingleDay(UserConfiguration userConfiguration, ComboBox comboBox)
        {
            // The stored value is read when the handler is called, and the lambda writes the
            // matching property, so each of the four views keeps its own setting.
            HandleComboBoxChange(userConfiguration, comboBox, userConfiguration.BookingListStatusComboSingleDayF7,
            (configuration, s) => { configuration.BookingListStatusComboSingleDayF7 = s; });
        }

        public static void HandleF7ComboBoxChangeDateSpan(UserConfiguration userConfiguration, ComboBox comboBox)
        {
            HandleComboBoxChange(userConfiguration, comboBox, userConfiguration.BookingListStatusComboDateSpanF7,
                (configuration, s) => { configuration.BookingListStatusComboDateSpanF7 = s; });
        }

        public static void HandleF8ComboBoxChangeSingleDay(UserConfiguration userConfiguration, ComboBox comboBox)
        {
            HandleComboBoxChange(userConfiguration, comboBox, userConfiguration.BookingListStatusComboSingleDayF8, 
            (configuration, s) => { configuration.BookingListStatusComboSingleDayF8 = s; });
        }

        public static void HandleF8ComboBoxChangeDateSpan(UserConfiguration userConfiguration, ComboBox comboBox)
        {
            HandleComboBoxChange(userConfiguration, comboBox, userConfiguration.BookingListStatusComboDateSpanF8, 
            (configuration, s) => { configuration.BookingListStatusComboDateSpanF8 = s; });
        }

        private static void HandleComboBoxChange(UserConfiguration userConfiguration, ComboBox comboBox, string existingValue, Action<UserConfiguration, string> updateValue)
        {
            // The configuration is written and saved only when the selection is non-null and
            // differs from the stored string, so re-selecting the same status does not trigger a
            // save.
            if (comboBox.SelectedValue != null && existingValue != comboBox.SelectedValue.ToString())
            {
                updateValue(userConfiguration, comboBox.SelectedValue.ToString());
                userConfiguration.Save();
            }
        }
    }
}
