/*
 * Finds the application's main window, and shows the add-mapping and all-mappings windows by
 * reusing an already open instance of each type before creating a new one. Every lookup walks
 * Application.OpenForms and returns the first form of the wanted type.
 */
using System.Windows.Forms;

namespace PortMap
{
    class WindowManager
    {
        public static Form1 GetMainForm()
        {
            foreach (Form form in Application.OpenForms)
            {
                if (form is Form1)
                {
                    return (Form1)form;
                }
            }
            // Null means no Form1 is open, so callers must check before use.
            return null;
        }
        public static AddMappingForm ShowAddMappingForm()
        {
            foreach (Form form in Application.OpenForms)
            {
                if (form is AddMappingForm)
                {
                    // An open instance is raised and returned rather than opening a duplicate.
                    form.BringToFront();
                    return (AddMappingForm)form;
                }
            }
            AddMappingForm addMappingForm = new AddMappingForm();
            // Show is non-modal, so this returns at once while the new window stays open.
            addMappingForm.Show();
            return addMappingForm;
        }

        public static AllMappingsForm ShowAllMappingsForm()
        {
            foreach (Form form in Application.OpenForms)
            {
                if (form is AllMappingsForm)
                {
                    form.BringToFront();
                    return (AllMappingsForm)form;
                }
            }
            AllMappingsForm allMappingsForm = new AllMappingsForm();
            allMappingsForm.Show();
            return allMappingsForm;
        }
        
    }
}
