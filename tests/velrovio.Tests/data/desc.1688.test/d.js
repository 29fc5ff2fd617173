var offer_details={"content":"<p><img src=\"http://img.1688.test/d1.jpg\" /><img src=\"http://img.1688.test/d2.gif\"><br/><img src=\"http://img.1688.test/d3.jpg\"></p>"};
