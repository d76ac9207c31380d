/*
 * Gives the current local clock time as text.
 */
using System;
namespace FuncionesHorarias
{
    public class TimeOfDay
    {
        public TimeOfDay()
        {
        }

        public static string DameHora()
        {
            // The format follows the current culture's long time pattern.
            return DateTime.Now.ToLongTimeString();
        }
    }
}
