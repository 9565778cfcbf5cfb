/*
 * Checks the maintenance rules against dates relative to today. ShouldShow is true only within the
 * last month before the expiry date or after it. IsExpired turns true only from the day after that
 * date.
 */
using System;
using DormetoMaintenance;
using Xunit;

namespace EasyHVSR.Tests
{
    public class MaintenanceTests
    {
        [Fact]
        public void BarWarnsInTheLastMonthAndAfterExpiryWhichBlocksFromTheNextDay()
        {
            DateTime oggi = DateTime.Today;

            // An expiry 90 days away is outside the last month, so there is no bar.
            Assert.False(Maintenance.ShouldShow("EasyHVSR", oggi.AddDays(90)));
            Assert.False(Maintenance.IsExpired("EasyHVSR", oggi.AddDays(90)));

            Assert.True(Maintenance.ShouldShow("EasyHVSR", oggi.AddDays(10)));
            Assert.False(Maintenance.IsExpired("EasyHVSR", oggi.AddDays(10)));
            // An expiry of today is not yet expired; blocking starts the next day, as the -1 day
            // case shows.
            Assert.False(Maintenance.IsExpired("EasyHVSR", oggi));

            Assert.True(Maintenance.ShouldShow("EasyHVSR", oggi.AddDays(-1)));
            Assert.True(Maintenance.IsExpired("EasyHVSR", oggi.AddDays(-1)));
            // DateTime.MinValue counts as long expired.
            Assert.True(Maintenance.IsExpired("EasyHVSR", DateTime.MinValue));
        }
    }
}
