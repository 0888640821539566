/*
 * Tests AbstractSchemaEvolution.Evolute through a subclass that keeps its versions in plain
 * fields. Evolute must call UpdateFromVersion with the current version and read the current
 * version again after each step, until it reaches the available version. When a step returns
 * false, it must stop and show an error box.
 */
using System.Collections.Generic;
using RallaLor.Framework.Db;
using Xunit;

namespace RallaLor.Framework.Tests
{
    public class SchemaEvolutionTests
    {
        /// <summary>
        /// A schema held in memory; step 2 jumps straight to version 4.
        /// </summary>
        private class Evolution : AbstractSchemaEvolution
        {
            /// <summary>
            /// Current starts at 1 and Available is the target. FailAt is the version whose step
            /// fails; its default 0 matches no step. Steps logs each version passed in.
            /// </summary>
            public int Current = 1;
            public int Available;
            public int FailAt;
            public List<int> Steps = new List<int>();

            protected override int GetCurrentVersion() { return Current; }
            protected override int GetAvailableVersion() { return Available; }
            protected override bool UpdateFromVersion(int version)
            {
                Steps.Add(version);
                if (version == FailAt) return false;
                // Step 2 jumps to 4. With Available 5 the steps are therefore 1, 2, 4, which shows
                // that Evolute re-reads the version instead of counting up.
                Current = version == 2 ? 4 : version + 1;
                return true;
            }
        }

        [Fact]
        public void EvoluteStepsUpToTheAvailableVersion()
        {
            Evolution e = new Evolution { Available = 5 };
            e.Evolute();
            Assert.Equal(new[] { 1, 2, 4 }, e.Steps);
            Assert.Equal(5, e.Current);
        }

        [Fact]
        public void EvoluteStopsOnAFailedStepAndTellsTheUser()
        {
            // A failure at step 2 leaves Current at 2, so step 4 is never tried.
            Evolution e = new Evolution { Available = 5, FailAt = 2 };
            using (DialogAnswerer box = new DialogAnswerer("OK"))
            {
                e.Evolute();
                Assert.Equal(new[] { "RallaLor: Fehler beim Aktualisieren des Datenbank-Schemas." }, box.Shown);
            }
            Assert.Equal(new[] { 1, 2 }, e.Steps);
            Assert.Equal(2, e.Current);
        }
    }
}
