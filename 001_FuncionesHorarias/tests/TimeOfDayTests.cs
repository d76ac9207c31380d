/*
 * Checks that DameHora returns the current local time, written in the current culture's long time
 * pattern.
 */
using System;
using System.Globalization;
using Xunit;

namespace FuncionesHorarias.Tests
{
    public class TimeOfDayTests
    {
        [Fact]
        public void DameHora_GivesTheLocalTimeInTheLongTimePattern()
        {
            DateTime before = DateTime.Now;
            DateTime hora = DateTime.ParseExact(TimeOfDay.DameHora(), CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern, CultureInfo.CurrentCulture);
            // The parsed text may drop fractions of a second, so the lower bound allows one second
            // before the first reading.
            Assert.InRange(hora.TimeOfDay, before.TimeOfDay - TimeSpan.FromSeconds(1), DateTime.Now.TimeOfDay);
        }
    }
}
